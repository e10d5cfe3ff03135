Imports Microsoft.Win32
Imports GarmeVia_RegistrarSucesoBotonEscaner

' Its windows would stand in Application.OpenForms beside the dialogs that the AppData collection's
' tests look for there, so it runs in that collection, not beside it.
<Collection("AppData")>
Public Class T016_GarmeViaRegistrarSucesoBotonEsca
    Implements IClassFixture(Of RegistroGuardado)

    <Fact>
    Public Sub Aceptar_RegistraElSucesoDelBotonDelEscaner()
        Dim frm As New FrmPrincipal()
        frm.Show()
        Application.DoEvents()
        DirectCast(frm.Controls("BtnAceptar"), Button).PerformClick()
        Application.DoEvents()

        Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(FrmPrincipal).Assembly.Location), "DigitalizacionGarmeViaPreview.exe")
        Using apps = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\StillImage\Registered Applications")
            Assert.Equal(exe, apps.GetValue("GarmeVia Digitalizar Preview"))
        End Using
        Using suceso = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\StillImage\Events\STIProxyEvent\{5104557A-9B86-4126-A4A8-70869940DA0C}")
            Assert.Equal("GarmeVia Digitalizar Preview", suceso.GetValue("Desc"))
            Assert.Equal("GarmeVia Digitalizar Preview", suceso.GetValue("Name"))
            Assert.Equal("sti.dll, 0", suceso.GetValue("Icon"))
            Assert.Equal(exe, suceso.GetValue("Cmdline"))
        End Using
        ' The buttons are hidden once the registration is done.
        Assert.False(frm.Controls("BtnAceptar").Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Cancelar_CierraLaVentana()
        Dim frm As New FrmPrincipal()
        frm.Show()
        Application.DoEvents()
        DirectCast(frm.Controls("BtnCancelar"), Button).PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
