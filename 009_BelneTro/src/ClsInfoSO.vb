Option Strict On
Option Explicit On

Imports IBelneTro
Imports IVelraNo_3_0_0
Imports IVelraNo_3_0_1
Imports IVelraNo_3_0_2

''' <summary>
''' This class follows the same pattern as ClsHash. Each client interface version has its own
''' implementation, and all of them forward to ObtenerDireccionesIP or
''' ObtenerUltimoOctetoDireccionesIP, so the output is identical across versions.
''' </summary>
<ComClass(ClsInfoSO.ClassId, ClsInfoSO.InterfaceId, ClsInfoSO.EventsId)> _
Public Class ClsInfoSO
    Implements IBelneTro.ClsInfoSO, IVelraNo_3_0_0.IInfoSO, IVelraNo_3_0_1.IInfoSO, IVelraNo_3_0_2.IInfoSO

    ''' <summary>
    ''' COM clients locate this class by these GUIDs. Changing them breaks clients already
    ''' registered against the old values.
    ''' </summary>
    Public Const ClassId As String = "B281A6C8-6B43-4D06-92D1-0D0E2C8B3FCC"
    Public Const InterfaceId As String = "DAD98CDA-234A-4865-B0CF-5B543813C35E"
    Public Const EventsId As String = "793971FC-62FC-46B6-9D4E-774009AEE5AB"

    ''' <summary>
    ''' The wrapper keeps no other state, so every address it returns comes from this object.
    ''' </summary>
    Dim _obj As VelraNo.ClsSistemaOperativo

    ''' <summary>
    ''' Obtiene la dirección o direcciones IP de la computadora de manera formateada.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>Dirección o direcciones IP formateadas</returns>
    Public Function ObtenerDireccionesIP_2_0_1(Optional ByVal strSeparador As String = ";") As String Implements IBelneTro.ClsInfoSO.ObtenerDireccionesIP
        ' The separator defaults to ";" on every entry point. Keep the defaults equal so callers
        ' that omit it get the same output whichever interface they use.
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Obtiene el último octeto de la dirección o direcciones IP de la computadora.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>último octeto</returns>
    Public Function ObtenerUltimoOctetoDireccionesIP_2_0_1(Optional ByVal strSeparador As String = ";") As String Implements IBelneTro.ClsInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Obtiene la dirección o direcciones IP de la computadora de manera formateada.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>Dirección o direcciones IP formateadas</returns>
    Public Function ObtenerDireccionesIP_3_0_0(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_0.IInfoSO.ObtenerDireccionesIP
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Obtiene el último octeto de la dirección o direcciones IP de la computadora.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>último octeto</returns>
    Public Function ObtenerUltimoOctetoDireccionesIP_3_0_0(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_0.IInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Obtiene la dirección o direcciones IP de la computadora de manera formateada.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>Dirección o direcciones IP formateadas</returns>
    Public Function ObtenerDireccionesIP_3_0_1(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_1.IInfoSO.ObtenerDireccionesIP
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Obtiene el último octeto de la dirección o direcciones IP de la computadora.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>último octeto</returns>
    Public Function ObtenerUltimoOctetoDireccionesIP_3_0_1(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_1.IInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Each COM activation builds its own VelraNo.ClsSistemaOperativo.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsSistemaOperativo
    End Sub

    ' <summary>
    ' Obtiene la dirección o direcciones IP de la computadora de manera formateada.
    ' </summary>
    ' <param name="strSeparador">Separador</param>
    ' <returns>Dirección o direcciones IP formateadas</returns>
    Public Function ObtenerDireccionesIP(Optional ByVal strSeparador As String = ";") As String
        ' The separator is handed on unchanged, including an empty or null string. How it is
        ' applied is decided entirely inside VelraNo.
        Return _obj.ObtenerDireccionesIP(strSeparador)
    End Function

    ' <summary>
    ' Obtiene el último octeto de la dirección o direcciones IP de la computadora.
    ' </summary>
    ' <param name="strSeparador">Separador</param>
    ' <returns>último octeto</returns>
    Public Function ObtenerUltimoOctetoDireccionesIP(Optional ByVal strSeparador As String = ";") As String
        Return _obj.ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Obtiene la dirección o direcciones IP de la computadora de manera formateada.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>Dirección o direcciones IP formateadas</returns>
    Public Function ObtenerDireccionesIP_3_0_2(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_2.IInfoSO.ObtenerDireccionesIP
        ' The 3_0_2 interface has the same two members as 3_0_1, and both still route through the
        ' shared methods above.
        Return ObtenerDireccionesIP(strSeparador)
    End Function

    ''' <summary>
    ''' Obtiene el último octeto de la dirección o direcciones IP de la computadora.
    ''' </summary>
    ''' <param name="strSeparador">Separador</param>
    ''' <returns>último octeto</returns>
    Public Function ObtenerUltimoOctetoDireccionesIP_3_0_2(Optional ByVal strSeparador As String = ";") As String Implements IVelraNo_3_0_2.IInfoSO.ObtenerUltimoOctetoDireccionesIP
        Return ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function
End Class
