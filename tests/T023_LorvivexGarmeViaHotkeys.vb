' Tests the hotkey configuration loader, the UI language switch, the folder and filing routines,
' and startup registration, all against real per-user state. The constructor points
' XDG_CONFIG_HOME at a fresh temporary folder so the config file is written there. Dispose
' restores the earlier value and the localization culture, so tests in the shared collection do
' not leak state into each other. The filing test copies the program's registry values first and
' writes them back in its Finally block.
Imports System.Globalization
Imports System.IO
Imports Lorvivex.GarmeVia.Hotkeys
Imports Lorvivex.GarmeVia.Localization
Imports Microsoft.Win32
Imports WPFLocalizeExtension.Engine

' The classes of 023 that touch no WPF type, run as BootStrap joins them. %APPDATA% (Mono:
' XDG_CONFIG_HOME) is pointed at a fresh folder, where HotKeys.xml is written.
<Collection("AppData")>
Public Class T023_LorvivexGarmeViaHotkeys
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run before the constructor body, so the original value and culture are
    ''' captured before New replaces them.
    ''' </summary>
    Private ReadOnly _xdg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    Private ReadOnly _cultura As CultureInfo = LocalizeDictionary.Instance.Culture

    Public Sub New()
        ' xUnit builds a new instance for each Fact, so every test starts with an empty config
        ' location.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TempFolder.Create())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _xdg)
        ' This undoes any EstablecerIdiomaUI call a test made.
        LocalizeDictionary.Instance.Culture = _cultura
    End Sub

    <Fact>
    Public Sub ConfigLoader_CreaLosAtajosPorDefectoYLeeLosGuardados()
        Dim loader As New ConfigLoader()
        ' The first Load on an empty folder is expected to write a defaults file, which is checked
        ' next.
        Dim config = loader.Load()
        Dim archivo = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "GarmeVia", "HotKeys.xml")
        Assert.True(File.Exists(archivo))
        Assert.Equal("Ctrl + Alt + V", config.HotKeyControl)
        Assert.Equal("Ctrl + Alt + C", config.HotKeyPortapapeles)
        Assert.Equal("Ctrl + Alt + B", config.HotKeyBuscar)
        Assert.Equal("Ctrl + Alt + N", config.HotKeyDigitalizarPreview)
        Assert.True(config.ArrancarAlInicio)

        config.HotKeyBuscar = "Ctrl + Shift + F"
        config.IdiomaUI = "en-GB"
        Assert.True(loader.Save(config))
        ' A new loader shows that the values came back from disk and not from the first instance.
        Dim leida = New ConfigLoader().Load()
        Assert.Equal("Ctrl + Shift + F", leida.HotKeyBuscar)
        Assert.Equal("en-GB", leida.IdiomaUI)
    End Sub

    <Fact>
    Public Sub ConfigLoader_UnArchivoDanadoNoSeLee()
        Dim loader As New ConfigLoader()
        loader.Load()
        ' "<roto" is an unclosed tag and cannot be parsed, so Load must throw
        ' InvalidOperationException or a subtype instead of falling back to the defaults.
        File.WriteAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "GarmeVia", "HotKeys.xml"), "<roto")
        Assert.ThrowsAny(Of InvalidOperationException)(Sub() loader.Load())
    End Sub

    <Fact>
    Public Sub ControladorIdioma_CambiaElIdiomaDeLosTextos()
        Dim idioma As New ControladorIdioma()
        idioma.EstablecerIdiomaUI("en-GB")
        Assert.Equal("Document not found", HKLocalizeResources.GetString(HKResourceKeys.DocumentoNoEncontrado))
        idioma.EstablecerIdiomaUI("es")
        Assert.Equal("Documento no encontrado", HKLocalizeResources.GetString(HKResourceKeys.DocumentoNoEncontrado))
    End Sub

    <Fact>
    Public Sub GarmeVia_GuardaLasCarpetasYArchivaEnElExpediente()
        ' As HotkeysController looks a case file up and PanelDeControl files the waiting documents.
        Dim carpeta = TempFolder.Create()
        Dim sinProcesar = Path.Combine(carpeta, "SinProcesar")
        Directory.CreateDirectory(sinProcesar)
        Directory.CreateDirectory(Path.Combine(carpeta, "Expedientes", "2024-7"))
        File.WriteAllText(Path.Combine(sinProcesar, "escrito.pdf"), "%PDF")
        Dim guardadas As Dictionary(Of String, Object)
        ' CreateSubKey opens the key or creates it, so the snapshot also works on a machine where
        ' the key never existed.
        Using clave = Registry.CurrentUser.CreateSubKey("Software\Lorvivex\GarmeVia")
            guardadas = clave.GetValueNames().ToDictionary(Function(n) n, Function(n) clave.GetValue(n))
        End Using
        Try
            obmezaGarmeViaV3.GuardarRutaSinProcesar(sinProcesar)
            obmezaGarmeViaV3.GuardarRutaExpedientesDigigGen(Path.Combine(carpeta, "Expedientes"))
            Assert.Equal(sinProcesar, obmezaGarmeViaV3.RutaSinProcesarGarmeVia())
            ' A case number with no matching folder gives an empty string, not Nothing.
            Assert.Equal("", obmezaGarmeViaV3.clsGarmeVia.ExisteExpedienteNtn("2024-8"))
            Dim expediente As String = obmezaGarmeViaV3.clsGarmeVia.ExisteExpedienteNtn("2024-7")
            Assert.NotEqual("", expediente)
            obmezaGarmeViaV3.ProcesarCopiaGarmeVia("2024-7")
            ' The one pdf in SinProcesar should end up as the only file in the case folder.
            Assert.Single(Directory.GetFiles(expediente))
        Finally
            Using clave = Registry.CurrentUser.CreateSubKey("Software\Lorvivex\GarmeVia")
                ' Every value is deleted before the restore, so values the test added that were
                ' not in the snapshot are removed too.
                For Each valor In clave.GetValueNames()
                    clave.DeleteValue(valor)
                Next
                For Each par In guardadas
                    clave.SetValue(par.Key, par.Value)
                Next
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub ControladorDeInicio_PoneYQuitaElProgramaDeLaClaveRun()
        Dim arranque As New ControladorDeInicioDuranteArranque()
        arranque.EstablecerInicioEnElArranque(True)
        Using run = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            Assert.Equal(System.Windows.Forms.Application.ExecutablePath, run.GetValue("lorvivexHotKeys"))
        End Using
        arranque.EstablecerInicioEnElArranque(False)
        ' The second False call checks that removing an entry that is already gone does not throw.
        arranque.EstablecerInicioEnElArranque(False)
        Using run = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            Assert.Null(run.GetValue("lorvivexHotKeys"))
        End Using
    End Sub
End Class
