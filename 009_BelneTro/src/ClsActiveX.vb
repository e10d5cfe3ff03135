''' <summary>
''' Registers and unregisters in-process COM servers, for every interface version, through the
''' core's ClsActiveX. ClsVelraNo.NewClsActiveX hands it out.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsActiveX.ClassId, ClsActiveX.InterfaceId, ClsActiveX.EventsId)> _
Public Class ClsActiveX
    Implements IBelneTro.ClsActiveX
    Implements IVelraNo_3_0_1.IActiveX
    Implements IVelraNo_3_0_2.IActiveX

    ''' <summary>
    ''' Forwards Register and Unregister to one library object held per wrapper, passing the path
    ''' unchanged and returning the library's Boolean as is. Each method carries three Implements
    ''' targets, so every interface version runs the same code.
    ''' </summary>
    Public Const ClassId As String = "e1c52935-0163-4a92-87f2-164a1019b111"
    Public Const InterfaceId As String = "febcfd9b-017d-4815-af56-0d6024a2130c"
    Public Const EventsId As String = "8bc29bdd-026d-42bf-a7d6-616c1800b28c"

    ''' <summary>
    ''' Created by the field initializer, so the empty constructor needs no body.
    ''' </summary>
    Private _obj As New VelraNo.ClsActiveX

    Public Sub New()
    End Sub

    Public Function Register(ByVal strPath As String) As Boolean Implements IBelneTro.ClsActiveX.Register, IVelraNo_3_0_1.IActiveX.Register, IVelraNo_3_0_2.IActiveX.Register
        Return _obj.Register(strPath)
    End Function

    Public Function Unregister(ByVal strPath As String) As Boolean Implements IBelneTro.ClsActiveX.Unregister, IVelraNo_3_0_1.IActiveX.Unregister, IVelraNo_3_0_2.IActiveX.Unregister
        Return _obj.Unregister(strPath)
    End Function

End Class
