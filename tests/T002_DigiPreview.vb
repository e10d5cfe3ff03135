Imports System.IO
Imports DigiPreview
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.Content
Imports PdfSharp.Pdf.Content.Objects
Imports PdfSharp.Pdf.IO

' The document preview 002 behind its licence check, where its code touches no WPF type: under Mono a
' method that names a WPF type (a MessageBox, the MainWindow) fails to load as a whole, so the window's
' handlers and the helpers they hand the window to are followed through the code. GarmeVia is its
' stand-in (NtnGarmeVia.* by ProgId).
Public Class T002_DigiPreview

    Private ReadOnly _carpeta As String = TempFolder.Create()

    Private Function CrearPdf(paginas As Integer) As String
        Dim ruta = Path.Combine(_carpeta, "EXP01(Factura).pdf")
        Using doc As New PdfDocument()
            For i = 1 To paginas
                doc.AddPage()
            Next
            doc.Save(ruta)
        End Using
        Return ruta
    End Function

    ' The agent stand-in refuses; what MainWindow.New reads then says the program must close. (The
    ' refusal's message is shown in WPF's MessageBox, which is not to be had under Mono.)
    <Fact>
    Public Sub Licencia_ElAgenteRechazaYElProgramaDebeSalir()
        Dim version As String = ""
        Record.Exception(Sub() CargaGeneralLic.validaversion(version))
        Assert.True(EstadoLicencia.DeboSalir)
        Assert.False(EstadoLicencia.MePuedoEjecutar)
        Assert.False(EstadoLicencia.DeboReintentar)
        Assert.Contains("No tiene licencia válida", EstadoLicencia.Mensaje)
    End Sub

    ' A PDF already named "id(name).pdf" is filed as that document of that case file's folder.
    <Fact>
    Public Sub Nombre_DeUnPdfYaNombradoElDocumentoDeSuExpediente()
        Dim id As String = "", nombre As String = ""
        ntnGarmeViaV3.ObtenerIdExpNombyval(CrearPdf(1), id, nombre, "(", True)
        Assert.Equal({"EXP01", "Factura"}, {id, nombre})
        Dim ruta = ntnGarmeViaV3.ConstruirNombreCompletoProcesado(id, nombre, "pdf", False, False)
        Assert.Equal({"EXP01", "EXP01(Factura).pdf"}, {Path.GetFileName(Path.GetDirectoryName(ruta)), Path.GetFileName(ruta)})
    End Sub

    <Fact>
    Public Sub PdfA_GarmeViaLoConvierteYLoReconoce()
        Dim ruta = CrearPdf(2)
        Assert.False(ntnGarmeViaV3.EsunPDFA(ruta))
        Assert.True(ntnGarmeViaV3.ConvertiraPDFA(ruta))
        Assert.True(ntnGarmeViaV3.EsunPDFA(ruta))
        Using doc = PdfReader.Open(ruta, PdfDocumentOpenMode.Import)
            Assert.Equal(2, doc.PageCount)
        End Using
    End Sub

    ' ConfigModelWindow's Aceptar saves the settings, Cancelar reloads them.
    <Fact>
    Public Sub Configuracion_LoGuardadoSeReleeYLoNoGuardadoSeDescarta()
        Dim original = PrincipalSettings.Default.PagFirmaFijaNumero
        Try
            PrincipalSettings.Default.PagFirmaFijaNumero = original + 3
            PrincipalSettings.Default.Save()
            PrincipalSettings.Default.PagFirmaFijaNumero = original + 5
            PrincipalSettings.Default.Reload()
            Assert.Equal(original + 3, PrincipalSettings.Default.PagFirmaFijaNumero)
        Finally
            PrincipalSettings.Default.PagFirmaFijaNumero = original
            PrincipalSettings.Default.Save()
        End Try
    End Sub

End Class

' Numbering through 003 with the case file and name that naming left (SolicitarNombreHelper); 003's
' settings under a fresh %APPDATA% (Mono: XDG_CONFIG_HOME).
<Collection("AppData")>
Public Class T002_DigiPreviewFoliar
    Implements IDisposable

    Private ReadOnly _carpeta As String = TempFolder.Create()
    Private ReadOnly _xdg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(_carpeta, "appdata"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _xdg)
        SolicitarNombreHelper.IdExpediente = Nothing
        SolicitarNombreHelper.NombreDocumentoGarmeVia = Nothing
    End Sub

    <Fact>
    Public Sub Foliar_EstampaElExpedienteYElNombreEnCadaPagina()
        Dim ini = Path.Combine(_carpeta, "appdata", "Lorvivex", "DigiEndorser", "ntnDigiEndorser.ini")
        Directory.CreateDirectory(Path.GetDirectoryName(ini))
        File.WriteAllText(ini, $"[Foliador]{vbLf}Texto=%IdExp% %NomDoc% %NumPag%/%TotalPag%{vbLf}")
        Dim ruta = Path.Combine(_carpeta, "doc.pdf")
        Using doc As New PdfDocument()
            doc.AddPage() : doc.AddPage()
            doc.Save(ruta)
        End Using
        SolicitarNombreHelper.IdExpediente = "EXP-9"
        SolicitarNombreHelper.NombreDocumentoGarmeVia = "Poder"
        Dim mensaje As String = ""

        Assert.True(ntnDiGiEndorserGarmeVia.FoliarDocumentoPDF(ruta, "", mensaje), mensaje)

        Using doc = PdfReader.Open(ruta, PdfDocumentOpenMode.Import)
            For i = 0 To 1
                Dim textos = ContentReader.ReadContent(doc.Pages(i)).OfType(Of COperator)().Where(Function(o) o.OpCode.Name = "Tj").Select(Function(o) DirectCast(o.Operands(0), CString).Value)
                Assert.Equal($"EXP-9 Poder {i + 1}/2", textos.Single())
            Next
        End Using
    End Sub

End Class
