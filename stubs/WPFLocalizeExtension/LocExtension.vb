' Stand-in for WPFLocalizeExtension's LocExtension (not to be had): a key "Assembly:Dictionary:Key"
' is read from the dictionary's .resx in that assembly through its ResourceManager, in the given
' culture or else LocalizeDictionary's. A missing dictionary, key or type gives Nothing.
Imports System.Globalization
Imports System.Reflection
Imports System.Resources

Namespace Extensions
    Public Class LocExtension
        Public Shared Function GetLocalizedValue(Of T)(key As String, culture As CultureInfo, target As Object) As T
            Dim partes = key.Split(":"c)
            Dim ensamblado = AppDomain.CurrentDomain.GetAssemblies().FirstOrDefault(Function(a) a.GetName().Name = partes(0))
            If ensamblado Is Nothing Then ensamblado = Assembly.Load(partes(0))
            Dim recurso = ensamblado.GetManifestResourceNames().FirstOrDefault(Function(n) n.EndsWith("." & partes(1) & ".resources"))
            If recurso Is Nothing Then Return Nothing
            Dim manager As New ResourceManager(recurso.Substring(0, recurso.Length - ".resources".Length), ensamblado)
            Dim valor = manager.GetObject(partes(2), If(culture, Engine.LocalizeDictionary.Instance.Culture))
            Return If(TypeOf valor Is T, DirectCast(valor, T), Nothing)
        End Function
    End Class
End Namespace
