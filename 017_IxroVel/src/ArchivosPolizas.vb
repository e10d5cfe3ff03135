' COM-exposed wrapper whose methods pass their arguments and results unchanged to the policy-files
' object handed to the constructor, adding no logic of their own.
Option Strict On

<ComClass(ArchivosPolizas.ClassId, ArchivosPolizas.InterfaceId, ArchivosPolizas.EventsId)> _
Public Class ArchivosPolizas

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUID constants fix the COM identity that callers bind to.
    ''' </summary>
    Public Const ClassId As String = "0d105b9e-f90f-4d6a-adf1-1594cf83923e"
    Public Const InterfaceId As String = "dec69fd8-c3e5-430f-acfd-5a4901f399d9"
    Public Const EventsId As String = "96d5ebd9-5f75-4b59-9504-50db0ee4785a"
#End Region

    ''' <summary>
    ''' Set only by the constructor; every method goes through it, so constructing with Nothing
    ''' makes each call fail.
    ''' </summary>
    Private _obj As PelleVan.ClsArchivosPolizas

    Public Sub New(ByVal obj As PelleVan.ClsArchivosPolizas)
        _obj = obj
    End Sub

    Public Function cRutaPolizas(ByVal a As String, ByVal EstaEnRaizAntesActualizacion As Boolean) As String
        Return _obj.cRutaPolizas(a, EstaEnRaizAntesActualizacion)
    End Function

    Public Function ExtraerNumeroDeProtocoloCompleto(ByVal strNumCompleto As String) As String
        Return _obj.ExtraerNumeroDeProtocoloCompleto(strNumCompleto)
    End Function

    Public Function RutaIniDatosPoliza(ByVal NumPolizaCompleto As String, ByVal TipoDoc As String) As String
        Return _obj.RutaIniDatosPoliza(NumPolizaCompleto, TipoDoc)
    End Function

End Class
