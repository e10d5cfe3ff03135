''' <summary>
''' Exposes computer-information calls to COM clients by forwarding each one to a private
''' VelraNo.ClsComputerInfo created in the constructor. GetUniqueID and GetComputerInfoAsXml do the
''' forwarding, and the _3_0_2 methods bind IVelraNo_3_0_2.IComputerInfo to them, so both routes
''' return the same result. The three constants feed the ComClass attribute and fix the class's COM
''' identity.
''' </summary>
<ComClass(ClsComputerInfo.ClassId, ClsComputerInfo.InterfaceId, ClsComputerInfo.EventsId)> _
Public Class ClsComputerInfo
    Implements IVelraNo_3_0_2.IComputerInfo

    Public Const ClassId As String = "7df9bd17-3a49-4cfb-8ce9-c0d69d992b66"
    Public Const InterfaceId As String = "53e3cffb-45af-4ff7-80e8-f683fc0e42fb"
    Public Const EventsId As String = "6986cb2a-cde8-4a15-b10d-6a80a4a54690"

    Dim _obj As VelraNo.ClsComputerInfo

    ''' <summary>
    ''' COM activation needs this public parameterless constructor. Each instance owns its own
    ''' VelraNo object.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsComputerInfo()
    End Sub

    Public Function GetUniqueID() As String
        Return _obj.GetUniqueID()
    End Function

    Public Function GetComputerInfoAsXml() As String
        Return _obj.GetComputerInfoAsXml()
    End Function

    Public Function GetComputerInfoAsXml_3_0_2() As String Implements IVelraNo_3_0_2.IComputerInfo.GetComputerInfoAsXml
        Return GetComputerInfoAsXml()
    End Function

    Public Function GetUniqueID_3_0_2() As String Implements IVelraNo_3_0_2.IComputerInfo.GetUniqueID
        Return GetUniqueID()
    End Function

End Class
