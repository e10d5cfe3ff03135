' Declares a smaller folder catalogue that repeats the indexer, array, list and verification
' members of ICarpetasELorvivex. It also has four tagged path properties, and InstalacionDI and
' RutaFinal with no importance tag.
Imports System.Runtime.InteropServices

<Guid("FD15738D-C232-42a0-8C65-A2B8A9B91272")> _
Public Interface ICarpetasIdentidad
    ''' <summary>
    ''' InstalacionDI and RutaFinal have no IImportanciaCarpeta attribute, so reflection over tags
    ''' finds nothing on them.
    ''' </summary>
    Property InstalacionDI() As String
    Property RutaFinal() As String
    ReadOnly Property DocUni() As ICarpetasDocUni
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property Textos() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property TextosInicioWord() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property Windows() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    ReadOnly Property Log() As String

    ''' <summary>
    ''' Like ICarpetasPolizas, this repeats members of ICarpetasELorvivex without inheriting from
    ''' it.
    ''' </summary>
    Default Property Carpeta(ByVal strNombre As String) As String

    ReadOnly Property Carpetas_ComoArray() As String()

    ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String

    ''' <summary>
    ''' Same signature as in ICarpetasELorvivex, so callers must again pass array variables for the
    ''' ByRef results.
    ''' </summary>
    Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
    Function VerificarCarpetas() As Boolean
End Interface
