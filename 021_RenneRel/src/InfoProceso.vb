''' <summary>
''' Plain value holder with no inner object. The initializers mean any property
''' TypeConversionExtensions.Convert leaves unset reads as 0, empty, IntPtr.Zero or False, never
''' Nothing.
''' </summary>
<ComClass(InfoProceso.ClassId, InfoProceso.InterfaceId, InfoProceso.EventsId)>
Public Class InfoProceso
    Public Const ClassId As String = "66854afd-2900-4919-964f-aed2a3f6a332"
    Public Const InterfaceId As String = "81f1bba0-5c56-4d1b-b17e-01545989afd3"
    Public Const EventsId As String = "bb917331-f40d-49d6-94bc-0a61adf9223a"

    ''' <summary>
    ''' ID number of the process.
    ''' </summary>
    ''' <returns></returns>
    Public Property ProcessID As Integer = 0

    ''' <summary>
    ''' Name of the process, such as MyApp, winword, etc
    ''' </summary>
    ''' <returns></returns>
    Public Property ProcessName As String = String.Empty

    ''' <summary>
    ''' Handle of the main window of the process
    ''' </summary>
    ''' <returns></returns>
    Public Property MainWindowHandle As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' Title of the main window of the process, as appears by the windows taskbar.
    ''' </summary>
    ''' <returns></returns>
    Public Property MainWindowTitle As String = String.Empty
    Public Property SessionId As Integer = 0
    Public Property Responding As Boolean = False
End Class
