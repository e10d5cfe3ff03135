<ComClass(Strings.ClassId, Strings.InterfaceId, Strings.EventsId)> _
Public Class Strings

    ''' <summary>
    ''' There is one ClsStrings per wrapper object. Every member below only forwards to it, so empty
    ''' and Nothing inputs behave as ClsStrings handles them.
    ''' </summary>
    Dim _obj As New VelraNo.ClsStrings()

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "1e9f04f5-2315-443e-bae7-42eec1c60a8c"
    Public Const InterfaceId As String = "dbce53f7-dd9b-431c-ac1d-98bf51f143d2"
    Public Const EventsId As String = "65e69c38-e1c2-4ee8-b694-bc7863c0c586"
#End Region

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Returns a String, not a Boolean, passed back exactly as ClsStrings returns it.
    ''' </summary>
    Public Function ContainsAny(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String
        Return _obj.ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function
    Public Function Comillas(ByVal strEntrada As String) As String
        Return _obj.Comillas(strEntrada)
    End Function
    Public Function StartsWith(ByVal strEntrada As String, ByVal strStart As String) As Boolean
        Return _obj.StartsWith(strEntrada, strStart)
    End Function
    Public Function EndsWith(ByVal strEntrada As String, ByVal strStart As String) As Boolean
        Return _obj.EndsWith(strEntrada, strStart)
    End Function
End Class
