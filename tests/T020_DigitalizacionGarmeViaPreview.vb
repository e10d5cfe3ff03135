Imports System.IO
Imports DigitalizacionGarmeViaPreview
Imports Microsoft.Win32
Imports TwainGarmeViaPreview

''' <summary>
''' 020 DigitalizacionGarmeViaPreview. Mono can't compile ModSubMain.Main nor ManejadorLineaComando.Ejecutar,
''' whose catches show a WPF MessageBox, so the program does not start here; what runs: the INI class
''' over the kernel32 stand-in, and the path Main takes through the GarmeVia stand-in (found by ProgId
''' in the program's folder) and 029's scan, to the viewer (a script that records its arguments).
''' </summary>
<Collection("AppData")>
Public Class T020_DigitalizacionGarmeViaPreview
    Implements IDisposable

    Private ReadOnly _carpeta As String = TempFolder.Create()

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(_carpeta, True)
    End Sub

    <Fact>
    Public Sub ClsIni_LeeYEscribeEntradas()
        Dim ini As New ClsIni(Path.Combine(_carpeta, "Digitalizacion.ini"))
        ini.WriteEntry("Escaner", "Nombre", "Escaner A")
        ini.WriteBoolean("Escaner", "Duplex", True)
        Assert.Equal("Escaner A", ini.ReadEntry("Escaner", "Nombre"))
        Assert.True(ini.ReadBoolean("Escaner", "Duplex", False))
        Assert.Equal({"Nombre", "Escaner A", "Duplex", "1"}, ini.ReadSection("Escaner"))
        Assert.True(ini.ExisteEntrada("Escaner", "Duplex"))

        ' A missing or unreadable number is written with its default.
        ini.WriteEntry("Escaner", "Documentos", "x")
        Assert.Equal(2, ini.ReadInteger("Escaner", "Documentos", 2))
        Assert.Equal(3, ini.ReadInteger("Otros", "Paginas", 3))
        Assert.Equal("2", ini.ReadEntry("Escaner", "Documentos"))
        Assert.Equal({"Escaner", "Otros"}, ini.ReadSections())
        Assert.True(ini.ExisteSeccion("Otros"))

        ' A date read before the file exists is its default, written to the new file.
        Dim nuevo As New ClsIni(Path.Combine(_carpeta, "Nuevo.ini"))
        Assert.Equal(New Date(2026, 1, 2), nuevo.ReadFecha("Escaner", "Fecha", New Date(2026, 1, 2)))
        Assert.Equal("02/01/2026", nuevo.ReadEntry("Escaner", "Fecha"))
    End Sub

    <Fact>
    Public Sub Main_EscaneaEnLaCarpetaSinProcesarYAbreElVisor()
        Dim paginas = Path.Combine(_carpeta, "twain")
        T029_TwainGarmeViaPreview.Hojas(Path.Combine(paginas, "Escaner A"), 2)
        Dim sinProcesar = Path.Combine(_carpeta, "SinProcesar")
        Dim instalacion = Path.Combine(_carpeta, "GarmeVia")
        Directory.CreateDirectory(sinProcesar)
        Directory.CreateDirectory(instalacion)
        Dim visor = Path.Combine(instalacion, "DigiPreview.exe")
        File.WriteAllText(visor, "#!/bin/sh" & vbLf & "printf '%s|' ""$@"" > """ & visor & ".args""" & vbLf)
        Using chmod = Process.Start("chmod", "+x """ & visor & """")
            chmod.WaitForExit()
        End Using
        Dim previas = Registry.CurrentUser.CreateSubKey("Software\Lorvivex\GarmeVia")
        Dim guardadas = previas.GetValueNames().ToDictionary(Function(n) n, Function(n) previas.GetValue(n))
        Dim nombre = ConfigEscaner.EscanerNombre
        Try
            previas.SetValue("CarpetaSinProcesar", sinProcesar)
            previas.SetValue("RutaInstalacion", instalacion)
            previas.SetValue("MostrarConfgEscanerDigiPreview", 0)
            Environment.SetEnvironmentVariable("TWAIN_SOURCES", paginas)
            ConfigEscaner.EscanerNombre = "Escaner A"

            ' ModSubMain.Main's steps, with the scan that Procesar.DigitalizarMultiTIFF hands on to.
            Dim garmeVia = CreateObject("ObmezaGarmeVia.ClsOpcGarmeVia")
            Assert.False(CBool(garmeVia.GetMostrarConfgEscanerDigiPreviewntn()))
            Dim tif = Path.Combine(garmeVia.GetCarpetaSinProcesarObmeza(), "20260101-957.tif")
            Dim escaner As New ntnTwainIdentidad(IntPtr.Zero) With {.ePaperSuply = eEscanerOrigenPapel.ADF_DUPLEX, .ColorImagen = EnumColorImagen.BlancoyNegro}
            Assert.Equal(EResultado.Correcto, escaner.EscanearTwain(tif, False, Nothing).Codigo)
            Using proceso = Process.Start(Path.Combine(garmeVia.GetRutaInstalacionGarmeViaObmeza(), "DigiPreview.exe"), """" & tif & """" & " /I " & "1234")
                proceso.WaitForExit()
            End Using

            Assert.Equal(2, T029_TwainGarmeViaPreview.Paginas(Path.Combine(sinProcesar, "20260101-957.tif")).Count)
            Assert.Equal(tif & "|/I|1234|", File.ReadAllText(visor & ".args"))
        Finally
            Environment.SetEnvironmentVariable("TWAIN_SOURCES", Nothing)
            ConfigEscaner.EscanerNombre = nombre
            For Each valor In previas.GetValueNames()
                previas.DeleteValue(valor)
            Next
            For Each valor In guardadas
                previas.SetValue(valor.Key, valor.Value)
            Next
            previas.Dispose()
        End Try
    End Sub
End Class
