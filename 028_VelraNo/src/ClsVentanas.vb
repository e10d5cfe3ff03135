Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' One window as ClsVentanas lists it.
''' </summary>
Public Class WindowInfoType
    ''' <summary>
    ''' Describir fills these from user32 for one handle; Titulo holds at most 511 characters and
    ''' Clase at most 255, because of the buffer sizes there, and ThreadId is the thread that
    ''' created the window.
    ''' </summary>
    Public Property Handle As IntPtr
    Public Property Visible As Boolean
    Public Property Titulo As String
    Public Property Clase As String
    Public Property ThreadId As Integer
    Public Property Enabled As Boolean
    Public Property ProcessId As Integer
End Class

''' <summary>
''' Lists the windows of the desktop, of a window or of a process through user32 (Windows only),
''' filtered by class, title, enabled and visible state; and finds, checks and closes them.
''' </summary>
Public Class ClsVentanas

    ''' <summary>
    ''' What a window must match to be listed: "" (class, title) and UseDefault (states) let any
    ''' window through. Class and title are compared whole, without regard to case.
    ''' </summary>
    Public Class WindowFilter
        Public Property WindowClass As String
        Public Property WindowTitle As String
        ''' <summary>
        ''' TriState.True requires the state, TriState.False requires its absence, and UseDefault
        ''' skips the test.
        ''' </summary>
        Public Property Enabled As TriState
        Public Property Visible As TriState

        Public Sub New(Optional ByVal windowClass As String = "", Optional ByVal windowTitle As String = "", Optional ByVal enabled As TriState = TriState.UseDefault, Optional ByVal visible As TriState = TriState.UseDefault)
            Me.WindowClass = windowClass
            Me.WindowTitle = windowTitle
            Me.Enabled = enabled
            Me.Visible = visible
        End Sub

        ''' <summary>
        ''' All four tests must pass, so WindowFilter("OpusApp", , TriState.False) lists only
        ''' disabled windows of that class, shown or hidden; "opusapp" also matches, since the
        ''' comparison ignores case.
        ''' </summary>
        Public Overridable Function Cumple(ByVal w As WindowInfoType) As Boolean
            Return (String.IsNullOrEmpty(WindowClass) OrElse String.Equals(w.Clase, WindowClass, StringComparison.OrdinalIgnoreCase)) _
                AndAlso (String.IsNullOrEmpty(WindowTitle) OrElse String.Equals(w.Titulo, WindowTitle, StringComparison.OrdinalIgnoreCase)) _
                AndAlso (Enabled = TriState.UseDefault OrElse w.Enabled = (Enabled = TriState.True)) _
                AndAlso (Visible = TriState.UseDefault OrElse w.Visible = (Visible = TriState.True))
        End Function
    End Class

    ''' <summary>
    ''' WindowFilter plus the owning process: id 0 and name "" let any process through.
    ''' </summary>
    Public Class WindowFilter2
        Inherits WindowFilter
        ''' <summary>
        ''' 0 here means any process; a process name check is made only when ProcessName is not
        ''' empty.
        ''' </summary>
        Public Property ProcessId As Integer
        Public Property ProcessName As String

        Public Sub New(Optional ByVal windowClass As String = "", Optional ByVal windowTitle As String = "", Optional ByVal enabled As TriState = TriState.UseDefault, Optional ByVal visible As TriState = TriState.UseDefault, Optional ByVal processId As Integer = 0, Optional ByVal processName As String = "")
            MyBase.New(windowClass, windowTitle, enabled, visible)
            Me.ProcessId = processId
            Me.ProcessName = processName
        End Sub

        ''' <summary>
        ''' The base tests and the id test run first, so the process lookup is done only for windows
        ''' that already pass them.
        ''' </summary>
        Public Overrides Function Cumple(ByVal w As WindowInfoType) As Boolean
            If Not MyBase.Cumple(w) Then Return False
            If ProcessId <> 0 AndAlso w.ProcessId <> ProcessId Then Return False
            If String.IsNullOrEmpty(ProcessName) Then Return True
            ' When GetProcessByID gives Nothing, for example because the process has ended, the
            ' name test fails and the window is left out.
            Dim p As Process = New ClsProcesos().GetProcessByID(w.ProcessId)
            Return p IsNot Nothing AndAlso String.Equals(p.ProcessName, ProcessName, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    ''' <summary>
    ''' The callback returns True to go on to the next window; returning False would end the
    ''' enumeration early.
    ''' </summary>
    Private Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    <DllImport("user32.dll")>
    Private Shared Function EnumWindows(ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll")>
    Private Shared Function EnumChildWindows(ByVal hWndParent As IntPtr, ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal lpClassName As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function
    <DllImport("user32.dll")>
    Private Shared Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function
    <DllImport("user32.dll", EntryPoint:="IsWindow")>
    Private Shared Function IsWindowApi(ByVal hWnd As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll", EntryPoint:="IsWindowEnabled")>
    Private Shared Function IsWindowEnabledApi(ByVal hWnd As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll", EntryPoint:="IsWindowVisible")>
    Private Shared Function IsWindowVisibleApi(ByVal hWnd As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll")>
    Private Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' WM_CLOSE is the standard message that a window's close button sends.
    ''' </summary>
    Private Const WM_CLOSE As Integer = &H10

    ''' <summary>
    ''' These are the class names that GetAccessMainWindows, GetWordMainWindows and
    ''' GetOutlookMainWindows filter on; #32770 is the system class of standard dialog boxes.
    ''' </summary>
    Public ReadOnly Property AccessMainWindowClassName As String = "OMain"
    Public ReadOnly Property WordMainWindowClassName As String = "OpusApp"
    Public ReadOnly Property OutlookMainWindowClassName As String = "rctrl_renwnd32"
    Public ReadOnly Property DialogClassName As String = "#32770"

    Private Function Describir(ByVal hWnd As IntPtr) As WindowInfoType

        ' Passing Capacity as the limit lets user32 cut a longer title or class name, so it cannot
        ' write past these buffers.
        Dim titulo As New StringBuilder(512), clase As New StringBuilder(256)
        GetWindowText(hWnd, titulo, titulo.Capacity)
        GetClassName(hWnd, clase, clase.Capacity)
        Dim pid As Integer = 0
        ' The process id comes back through the ByRef argument, and the return value is the thread
        ' id.
        Dim tid As Integer = GetWindowThreadProcessId(hWnd, pid)
        Return New WindowInfoType With {.Handle = hWnd, .Titulo = titulo.ToString, .Clase = clase.ToString, .ThreadId = tid,
                                        .ProcessId = pid, .Enabled = IsWindowEnabledApi(hWnd), .Visible = IsWindowVisibleApi(hWnd)}

    End Function

    ''' <summary>
    ''' The windows the enumeration gives (top-level with hParent zero), those the filter lets through.
    ''' </summary>
    Private Function Enumerar(ByVal hParent As IntPtr, ByVal filter As WindowFilter) As List(Of WindowInfoType)

        Dim lista As New List(Of WindowInfoType)
        ' user32 calls this lambda on the same thread, before EnumWindows or EnumChildWindows
        ' returns, so lista is complete when it is returned.
        Dim proc As EnumWindowsProc = Function(hWnd As IntPtr, lParam As IntPtr)
                                          Dim w As WindowInfoType = Describir(hWnd)
                                          If filter Is Nothing OrElse filter.Cumple(w) Then lista.Add(w)
                                          Return True
                                      End Function
        ' A zero parent selects the top-level windows; otherwise EnumChildWindows walks the
        ' children of hParent and their descendants.
        If hParent = IntPtr.Zero Then
            EnumWindows(proc, IntPtr.Zero)
        Else
            EnumChildWindows(hParent, proc, IntPtr.Zero)
        End If
        ' Keeps the delegate reachable until the native enumeration is done, so its marshalled
        ' callback is not collected while user32 still calls it.
        GC.KeepAlive(proc)
        Return lista

    End Function

    Public Function GetWindows(ByVal filter As WindowFilter) As List(Of WindowInfoType)
        Return Enumerar(IntPtr.Zero, filter)
    End Function

    Public Function GetChildWindows(ByVal windowHandle As IntPtr, ByVal filter As WindowFilter) As List(Of WindowInfoType)
        Return Enumerar(windowHandle, filter)
    End Function

    ''' <summary>
    ''' Only top-level windows are considered, and the id must match exactly, so 0 gives an empty
    ''' list here, whereas WindowFilter2 treats 0 as any process.
    ''' </summary>
    Public Function GetWindowsOfProcess(ByVal processId As Integer, ByVal filter As WindowFilter) As List(Of WindowInfoType)
        Return Enumerar(IntPtr.Zero, filter).Where(Function(w) w.ProcessId = processId).ToList
    End Function

    Public Function GetProcessOfWindow(ByVal windowHandle As IntPtr) As Process
        Dim pid As Integer = 0
        ' Only the process id written through the ByRef argument is used; the thread id that is
        ' returned is dropped.
        GetWindowThreadProcessId(windowHandle, pid)
        Return New ClsProcesos().GetProcessByID(pid)
    End Function

    ''' <summary>
    ''' Asks the window to close (WM_CLOSE), as its close button does; it may ask the user first.
    ''' </summary>
    Public Sub CerrarVentana(ByVal handle As IntPtr)
        ' PostMessage queues the message and returns at once, and its result is not checked; to
        ' learn whether the window really closed, call IsWindow afterwards.
        PostMessage(handle, WM_CLOSE, IntPtr.Zero, IntPtr.Zero)
    End Sub

    Public Function IsWindow(ByVal handle As IntPtr) As Boolean
        Return IsWindowApi(handle)
    End Function

    Public Function IsWindowEnabled(ByVal handle As IntPtr) As Boolean
        Return IsWindowEnabledApi(handle)
    End Function

    Public Function IsWindowVisible(ByVal handle As IntPtr) As Boolean
        Return IsWindowVisibleApi(handle)
    End Function

    ''' <summary>
    ''' Only the class is filtered on, so hidden and disabled main windows, whatever their title,
    ''' are listed too.
    ''' </summary>
    Public Function GetAccessMainWindows() As List(Of WindowInfoType)
        Return GetWindows(New WindowFilter(AccessMainWindowClassName))
    End Function

    Public Function GetWordMainWindows() As List(Of WindowInfoType)
        Return GetWindows(New WindowFilter(WordMainWindowClassName))
    End Function

    Public Function GetOutlookMainWindows() As List(Of WindowInfoType)
        Return GetWindows(New WindowFilter(OutlookMainWindowClassName))
    End Function

End Class
