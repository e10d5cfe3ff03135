<ComClass(UniqueID.ClassId, UniqueID.InterfaceId, UniqueID.EventsId)> _
Public Class UniqueID

    ''' <summary>
    ''' Each UniqueID object owns one ClsUniqueID, created with it and used for every call.
    ''' </summary>
    Dim _obj As New VelraNo.Agente.ClsUniqueID()

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "9256de4e-0543-4ca2-a7c3-1db8459d0ea7"
    Public Const InterfaceId As String = "10c4a561-dc73-448b-a6e4-0f277db58665"
    Public Const EventsId As String = "c5e4ed61-7807-4d13-8ba5-2c0811263991"
#End Region

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The format and uniqueness of the ID are whatever ClsUniqueID provides; nothing is added
    ''' here.
    ''' </summary>
    Public Function GetUniqueID() As String
        Return _obj.GetUniqueID()
    End Function
End Class
