' Declares a folder catalogue with eight untagged read-write paths, two tagged read-only ones and
' the same indexer, list and verification members as ICarpetasELorvivex. Textos and
' TextosInicioWord are untagged here, although both are tagged GenerarError in ICarpetasELorvivex
' and ICarpetasIdentidad.
Imports System.Runtime.InteropServices

<Guid("02B34730-4E45-47c2-ABDC-80A8B28DC092")> _
Public Interface ICarpetasPolizas

    ''' <summary>
    ''' None of these eight properties carries an IImportanciaCarpeta attribute, unlike Windows and
    ''' Log below.
    ''' </summary>
    Property RutaPolizasModelos() As String
    Property RutaConfiguradorEscan() As String
    Property RutaAyudaEscan() As String
    Property RutaFinal() As String
    Property InstalacionEscan() As String
    Property AyudaIdentidad() As String
    Property Textos() As String
    Property TextosInicioWord() As String

    ReadOnly Property DocUni() As ICarpetasDocUni
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property Windows() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    ReadOnly Property Log() As String

    ''' <summary>
    ''' These repeat members of ICarpetasELorvivex without inheriting from it, so a signature change
    ''' there does not apply here.
    ''' </summary>
    Default Property Carpeta(ByVal strNombre As String) As String

    ReadOnly Property Carpetas_ComoArray() As String()

    ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String

    Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
    Function VerificarCarpetas() As Boolean

End Interface
