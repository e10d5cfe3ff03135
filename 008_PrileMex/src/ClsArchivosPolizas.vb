''' <summary>
''' The policies' file paths: the class stands in 025_PelleVan/src/ClsArchivosPolizas.vb, built here
''' over this library's ClsPolizas (see PrileMex.vbproj); this part adds its interface.
''' </summary>
Partial Public Class ClsArchivosPolizas
    Implements IPrileMex.IArchivosPolizas

    Private Function IArchivosPolizas_ExtraerNumeroDeProtocoloCompleto(ByVal strNumCompleto As String) As String Implements IPrileMex.IArchivosPolizas.ExtraerNumeroDeProtocoloCompleto
        Return ExtraerNumeroDeProtocoloCompleto(strNumCompleto)
    End Function

    Private Function IArchivosPolizas_cRutaPolizas(ByVal a As String, ByVal EstaEnRaizAntesActualizacion As Boolean) As String Implements IPrileMex.IArchivosPolizas.cRutaPolizas
        Return cRutaPolizas(a, EstaEnRaizAntesActualizacion)
    End Function

    Private Function IArchivosPolizas_RutaIniDatosPoliza(ByVal NumPolizaCompleto As String, ByVal TipoDoc As String) As String Implements IPrileMex.IArchivosPolizas.RutaIniDatosPoliza
        Return RutaIniDatosPoliza(NumPolizaCompleto, TipoDoc)
    End Function
End Class
