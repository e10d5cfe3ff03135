''' <summary>
''' Forwards IP address queries from COM clients to one VelraNo.ClsSistemaOperativo object created
''' in the constructor. A query returns either whole addresses or only their last octets, joined by
''' a caller-chosen separator. The suffixed members implement IBelneTro.ClsInfoSO and the three
''' IVelraNo interfaces, and each calls the matching unsuffixed public member, which alone uses the
''' wrapped object. Logic changes go in the two unsuffixed methods and reach every interface at
''' once.
''' </summary>
<ComClass(ClsInfoSO.ClassId, ClsInfoSO.InterfaceId, ClsInfoSO.EventsId)> _
Public Class ClsInfoSO
    Implements IBelneTro.ClsInfoSO
    Implements IVelraNo_3_0_0.IInfoSO
    Implements IVelraNo_3_0_1.IInfoSO
    Implements IVelraNo_3_0_2.IInfoSO

    Public Const ClassId As String = "c37161fc-db42-4418-8f86-1ab47b3a7132"
    Public Const InterfaceId As String = "e299629e-51d6-433a-8733-6a0976540282"
    Public Const EventsId As String = "c4dc8f99-976d-4178-b43a-11d1df9dbf77"

    ''' <summary>
    ''' This is built once per instance and never reassigned, so every entry point shares it.
    ''' </summary>
    Private _obj As VelraNo.ClsSistemaOperativo

    Public Function ObtenerDireccionesIP_2_0_1(Optional ByVal strSeparador As String = ";") As String Implements IBelneTro.ClsInfoSO.ObtenerDireccionesIP
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerUltimoOctetoDireccionesIP_2_0_1(Optional ByVal strSeparador As String = ";") As String Implements IBelneTro.ClsInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' COM activation needs this public parameterless constructor, and it is the only place the
    ''' wrapped object is created.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsSistemaOperativo()
    End Sub

    ''' <summary>
    ''' The separator defaults to a semicolon here and in every wrapper, and each wrapper forwards
    ''' its own value rather than omitting it. If one default changed, callers who leave out the
    ''' separator would get different joins depending on which interface they used.
    ''' </summary>
    Public Function ObtenerDireccionesIP(Optional ByVal strSeparador As String = ";") As String
        Return _obj.ObtenerDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerUltimoOctetoDireccionesIP(Optional ByVal strSeparador As String = ";") As String
        Return _obj.ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerDireccionesIP_3_0_0(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_0.IInfoSO.ObtenerDireccionesIP
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerUltimoOctetoDireccionesIP_3_0_0(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_0.IInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerDireccionesIP_3_0_1(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_1.IInfoSO.ObtenerDireccionesIP
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerUltimoOctetoDireccionesIP_3_0_1(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_1.IInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerDireccionesIP_3_0_2(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_2.IInfoSO.ObtenerDireccionesIP
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerUltimoOctetoDireccionesIP_3_0_2(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_2.IInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function
End Class
