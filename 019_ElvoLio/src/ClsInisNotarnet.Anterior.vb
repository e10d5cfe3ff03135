Imports Microsoft.Win32
Imports System.Security.Permissions

'ClsParametros maneja los ficheros .ini del servidor
Friend Class ClsInisNotarnet
    Inherits ElvoLio.ClsInis

#Region "Constantes"
    'Nombres
    ' Deben coincidir con los que pediamos en notarnet XP
    Public Const psEF_Notarnet As String = "notaPruebaW.ini"
    Public Const psEF_Compilacion As String = "notarial.ini"
    Public Const psEF_Instalacion As String = "instala.ini"

    Public Const CarpetasImportantesNumSuplentes As Integer = 3
#End Region

    ''NO Editables, si son importantes hay que hacer otro objeto
    Public Sub New()
        MyBase.New(False, psEF_Notarnet, psEF_Compilacion, psEF_Instalacion, CarpetasImportantesNumSuplentes)
        ' RutaEstePC is assigned after the base constructor has finished, so the base constructor
        ' cannot use this value.
        RutaEstePC = DalneRel.ClsPath.ruta_winnt
    End Sub
End Class
