''' <summary>
''' COM-visible record describing one window: its handle, visibility, enabled state, title, class,
''' owning thread and process id, and process name. Each property only stores or returns its own
''' field, so nothing here queries the window itself, and the values stay as assigned even if the
''' real window changes or closes.
''' </summary>
<ComClass(InfoVentana.ClassId, InfoVentana.InterfaceId, InfoVentana.EventsId)>
Public Class InfoVentana

    Public Const ClassId As String = "4676af17-4319-4e4a-83c6-1043bbaf3535"
    Public Const InterfaceId As String = "3bbea76f-35a4-4b28-8f3e-77819b9d3146"
    Public Const EventsId As String = "391c4e7b-3368-498d-84f3-81e032ebb805"

    ''' <summary>
    ''' IntPtr defaults to IntPtr.Zero, so an unassigned handle reads as zero.
    ''' </summary>
    Private _handle As IntPtr
    Private _visible As Boolean
    Private _titulo As String
    Private _clase As String
    Private _threadId As Integer
    ''' <summary>
    ''' The explicit False matches the Boolean default, so Enabled reads False until it is set.
    ''' </summary>
    Private _enabled As Boolean = False
    Private _processId As Integer
    ''' <summary>
    ''' ProcessName starts as String.Empty, unlike _titulo and _clase, which start as Nothing; a
    ''' caller reading before any set therefore gets an empty string here but Nothing for the title
    ''' and class.
    ''' </summary>
    Private _processName As String = String.Empty

    ''' <summary>
    ''' Properties with no access modifier are Public in a VB class, so all of these are part of the
    ''' COM interface.
    ''' </summary>
    Property Handle() As IntPtr
        Get
            Return _handle
        End Get
        Set(ByVal value As IntPtr)
            _handle = value
        End Set
    End Property

    Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            _visible = value
        End Set
    End Property


    Property Titulo() As String
        Get
            Return _titulo
        End Get
        Set(ByVal value As String)
            _titulo = value
        End Set
    End Property


    Property Clase() As String
        Get
            Return _clase
        End Get
        Set(ByVal value As String)
            _clase = value
        End Set
    End Property

    Property ThreadId() As Integer
        Get
            Return _threadId
        End Get
        Set(ByVal value As Integer)
            _threadId = value
        End Set
    End Property

    Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(value As Boolean)
            _enabled = value
        End Set
    End Property

    Property ProcessId() As Integer
        Get
            Return _processId
        End Get
        Set(value As Integer)
            _processId = value
        End Set
    End Property

    Property ProcessName() As String
        Get
            Return _processName
        End Get
        Set(value As String)
            _processName = value
        End Set
    End Property
End Class
