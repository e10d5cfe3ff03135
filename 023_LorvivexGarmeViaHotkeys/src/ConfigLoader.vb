''' <summary>
''' Reads, writes and defaults the hotkey settings, which are kept as HotKeys.xml under the user's
''' roaming application data folder, and it also chooses or applies the interface language. On a
''' first run, when no file exists, Load builds defaults: four Ctrl + Alt shortcuts, start at logon
''' enabled, and a language taken from the current culture. It writes those defaults and returns
''' them; later runs deserialize the saved file instead. ConfiguracionHotKeys is the serialized
''' shape, and HotKeyConfig carries just the hotkey strings to the configurator.
''' </summary>
Public Class ControladorIdioma
    Public Function ObtenerIdiomaDeInicio() As String
        Dim idioma As String = String.Empty
        ' Looks for ES anywhere in the uppercased culture name. For example, es-MX becomes ES-MX
        ' and yields es-ES, while en-US yields en-GB.
        If Globalization.CultureInfo.CurrentCulture.ToString.ToUpper.Contains("ES") Then
            idioma = "es-ES"
        Else
            idioma = "en-GB"
        End If
        Return (idioma)
    End Function

    Public Sub EstablecerIdiomaUI(cultureName As String)
        ' CreateSpecificCulture throws if the stored name is not a known culture, so a hand-edited
        ' IdiomaUI value can make the call from Run fail.
        Dim ci = Globalization.CultureInfo.CreateSpecificCulture(cultureName)
        WPFLocalizeExtension.Engine.LocalizeDictionary.Instance.Culture = ci
    End Sub
End Class

Public Class HotKeyConfig
    Public Property HotkeyGetFromControl As String
    Public Property HotkeyGetFromClipboard As String
    Public Property HotkeySearch As String
    Public Property HotKeyDigitalizarPreview As String
End Class

Public Class ConfigLoader
    Private Property Ruta As String
    Private Property Serializer As Serializer

    Public Sub New()
        Me.Serializer = New Serializer()
        Ruta = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex\GarmeVia")
        If Not IO.Directory.Exists(Ruta) Then
            IO.Directory.CreateDirectory(Ruta)
        End If
        Ruta = IO.Path.Combine(Ruta, "HotKeys.xml")
    End Sub
    Public Function Load() As ConfiguracionHotKeys
        If IO.File.Exists(Ruta) Then
            Return (Serializer.XMLDeSerialize(Of ConfiguracionHotKeys)(Ruta))
        Else
            Dim cc = New ConfiguracionHotKeys() With {.ArrancarAlInicio = True, .HotKeyControl = "Ctrl + Alt + V", .HotKeyPortapapeles = "Ctrl + Alt + C", .HotKeyBuscar = "Ctrl + Alt + B", .HotKeyDigitalizarPreview = "Ctrl + Alt + N"}
            Dim s = New ControladorIdioma().ObtenerIdiomaDeInicio
            cc.IdiomaUI = s
            ' A failed save is swallowed by Save, so the defaults are still returned and the
            ' first-run branch repeats on the next load.
            Save(cc)
            Return (cc)
        End If
    End Function

    Public Function Save(config As ConfiguracionHotKeys) As Boolean
        Try
            Serializer.XMLSerialize(Of ConfiguracionHotKeys)(Ruta, config)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class

<Serializable()> _
Public Class ConfiguracionHotKeys
    Public Property HotKeyControl As String
    Public Property HotKeyPortapapeles As String
    Public Property HotKeyBuscar As String
    Public Property HotKeyDigitalizarPreview As String
    Public Property ArrancarAlInicio As Boolean
    Public Property IdiomaUI As String

End Class
