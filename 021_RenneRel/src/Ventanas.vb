''' <summary>
''' Exposes window enumeration and inspection to COM clients through a VelraNo.ClsVentanas held in
''' _obj, which each instance creates for itself. The query methods turn their optional parameters
''' into a filter and pass it to _obj. Each returned WindowInfoType goes through the Convert
''' extension into an InfoVentana, and the results are collected in a fresh ListaInfoVentana. The
''' remaining members hand a window handle straight to _obj or read a class-name string from it.
''' </summary>
<ComClass(Ventanas.ClassId, Ventanas.InterfaceId, Ventanas.EventsId)> _
Public Class Ventanas

    Dim _obj As New VelraNo.ClsVentanas()

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "d0ecba97-b043-4b1a-9ce6-147d1e4b75c1"
    Public Const InterfaceId As String = "ffc36434-924d-442e-8d10-22f0ba1517b8"
    Public Const EventsId As String = "54842cbe-e353-46ae-ad8c-fbe9239cba15"
#End Region


    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' All six criteria go into WindowFilter2, which is the only filter here that takes a process
    ''' id and name; the child and per-process queries build the four-field WindowFilter instead.
    ''' </summary>
    Public Function GetWindows(Optional ByVal windowClass As String = "", Optional ByVal windowTitle As String = "", Optional ByVal enabled As BooleanTriState = BooleanTriState.NotDefined, Optional ByVal visible As BooleanTriState = BooleanTriState.NotDefined, Optional ByVal processId As Integer = 0, Optional ByVal processName As String = "") As ListaInfoVentana
        Dim retn As New ListaInfoVentana()
        Dim filter As New VelraNo.ClsVentanas.WindowFilter2(windowClass, windowTitle, enabled, visible, processId, processName)
        For Each w As VelraNo.WindowInfoType In _obj.GetWindows(filter)
            ' Convert also looks up the owning process name, so a window whose process has exited
            ' comes back without ProcessName.
            retn.Add(w.Convert())
        Next
        Return retn
    End Function

    Public Function GetChildWindows(ByVal windowHandle As IntPtr, Optional ByVal windowClass As String = "", Optional ByVal windowTitle As String = "", Optional ByVal enabled As BooleanTriState = BooleanTriState.NotDefined, Optional ByVal visible As BooleanTriState = BooleanTriState.NotDefined) As ListaInfoVentana
        Dim retn As New ListaInfoVentana()
        Dim filter As New VelraNo.ClsVentanas.WindowFilter(windowClass, windowTitle, enabled, visible)
        ' The parent handle is passed apart from the filter, which covers only class, title,
        ' enabled and visible.
        For Each w As VelraNo.WindowInfoType In _obj.GetChildWindows(CType(windowHandle, System.IntPtr), filter)
            retn.Add(w.Convert())
        Next
        Return retn
    End Function

    Public Function GetWindowsOfProcess(ByVal processId As Integer, Optional ByVal windowClass As String = "", Optional ByVal windowTitle As String = "", Optional ByVal enabled As BooleanTriState = BooleanTriState.NotDefined, Optional ByVal visible As BooleanTriState = BooleanTriState.NotDefined) As ListaInfoVentana
        Dim retn As New ListaInfoVentana()
        Dim filter As New VelraNo.ClsVentanas.WindowFilter(windowClass, windowTitle, enabled, visible)
        ' The process id goes to _obj as its own argument, not inside the filter.
        For Each w As VelraNo.WindowInfoType In _obj.GetWindowsOfProcess(processId, filter)
            retn.Add(w.Convert())
        Next
        Return retn
    End Function

    Public Function GetProcessOfWindow(ByVal windowHandle As IntPtr) As InfoProceso
        ' If _obj returns Nothing, the Convert call on the next line throws NullReferenceException
        ' when it reads Id.
        Dim p As System.Diagnostics.Process = _obj.GetProcessOfWindow(CType(windowHandle, System.IntPtr))
        Return p.Convert()
    End Function

    Public Sub CerrarVentana(ByVal handle As IntPtr)
        ' Forwards the handle as given and returns nothing to the caller.
        _obj.CerrarVentana(CType(handle, System.IntPtr))
    End Sub
    Public Function IsWindow(ByVal handle As IntPtr) As Boolean
        ' This check and the two below return _obj's answer for the handle unchanged.
        Return _obj.IsWindow(CType(handle, System.IntPtr))
    End Function
    Public Function IsWindowEnabled(ByVal handle As IntPtr) As Boolean
        Return _obj.IsWindowEnabled(CType(handle, System.IntPtr))
    End Function
    Public Function IsWindowVisible(ByVal handle As IntPtr) As Boolean
        Return _obj.IsWindowVisible(CType(handle, System.IntPtr))
    End Function

    ReadOnly Property AccessMainWindowClassName() As String
        Get
            ' Read from _obj on every access; this class stores no copy.
            Return _obj.AccessMainWindowClassName
        End Get
    End Property
    Public Function GetAccessMainWindows() As ListaInfoVentana
        Dim retn As New ListaInfoVentana()
        ' Takes no filter and uses the same convert-and-collect steps as the queries above, as do
        ' the Word and Outlook lists below.
        For Each w As VelraNo.WindowInfoType In _obj.GetAccessMainWindows()
            retn.Add(w.Convert())
        Next
        Return retn
    End Function
    ReadOnly Property WordMainWindowClassName() As String
        Get
            Return _obj.WordMainWindowClassName
        End Get
    End Property
    Public Function GetWordMainWindows() As ListaInfoVentana
        Dim retn As New ListaInfoVentana()
        For Each w As VelraNo.WindowInfoType In _obj.GetWordMainWindows()
            retn.Add(w.Convert())
        Next
        Return retn
    End Function
    ReadOnly Property OutlookMainWindowClassName() As String
        Get
            Return _obj.OutlookMainWindowClassName
        End Get
    End Property
    Public Function GetOutlookMainWindows() As ListaInfoVentana
        Dim retn As New ListaInfoVentana()
        For Each w As VelraNo.WindowInfoType In _obj.GetOutlookMainWindows()
            retn.Add(w.Convert())
        Next
        Return retn
    End Function
    ReadOnly Property DialogClassName() As String
        Get
            Return _obj.DialogClassName
        End Get
    End Property


End Class
