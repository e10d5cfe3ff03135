Imports System.Globalization
Imports Lorvivex.GarmeVia.Localization
Imports WPFLocalizeExtension.Engine

' 024's lookups go through WPFLocalizeExtension (its stand-in) to the .resx of the assembly, in the
' culture of LocalizeDictionary, as 023 and 001 read them. One collection with 023's tests, which
' change that culture too.
<Collection("AppData")>
Public Class T024_Localization
    Implements IDisposable

    Private ReadOnly _cultura As CultureInfo = LocalizeDictionary.Instance.Culture

    Public Sub Dispose() Implements IDisposable.Dispose
        LocalizeDictionary.Instance.Culture = _cultura
    End Sub

    <Fact>
    Public Sub GetString_SigueElIdiomaDelDiccionario()
        LocalizeDictionary.Instance.Culture = New CultureInfo("es-ES")
        Assert.Equal("El atajo ya está en uso", HKLocalizeResources.GetString(HKResourceKeys.AtajoEnUso))
        Assert.Equal("Visor de documentos", LocalizeResources.GetString(HKResourceKeys.Titulo))
        LocalizeDictionary.Instance.Culture = New CultureInfo("en-GB")
        Assert.Equal("The shortcut is already in use", HKLocalizeResources.GetString(HKResourceKeys.AtajoEnUso))
        ' A key that no entry has gives Nothing.
        Assert.Null(HKLocalizeResources.GetString("NoExiste"))
    End Sub

    <Fact>
    Public Sub CadaClaveTieneTextoEnAmbosIdiomas()
        Dim claves = GetType(HKResourceKeys).GetProperties().Select(Function(p) CStr(p.GetValue(Nothing)))
        For Each cultura In {"es-ES", "en-GB"}
            LocalizeDictionary.Instance.Culture = New CultureInfo(cultura)
            For Each clave In claves
                Assert.False(String.IsNullOrEmpty(HKLocalizeResources.GetString(clave)), clave & " " & cultura)
            Next
        Next
    End Sub
End Class
