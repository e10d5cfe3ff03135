Imports System.Globalization
Imports Lorvivex.GarmeVia.Localization
Imports WPFLocalizeExtension.Engine

''' <summary>024 Localization: a key read in Spanish and in English, as 023 switches its UI language.</summary>
Module LocalizationExample
    Sub Run()
        For Each idioma In {"es-ES", "en-GB"}
            LocalizeDictionary.Instance.Culture = CultureInfo.CreateSpecificCulture(idioma)
            Console.WriteLine(idioma & ": " & HKResourceKeys.DocumentoNoEncontrado & " = " & HKLocalizeResources.GetString(HKResourceKeys.DocumentoNoEncontrado))
        Next
    End Sub
End Module
