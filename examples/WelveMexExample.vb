Imports System.IO

''' <summary>
''' 027 WelveMex as the main application uses it: the root created by its COM name, which finds the
''' configuration folder in %APPDATA%\Notarnet\NotarnetComun\NotarnetComun.ini; some settings written
''' and read back. The VelraNo factory that the root uses for its INI files finds 009's adapters in
''' a %windir% laid out as the GAC.
''' </summary>
Module WelveMexExample
    Sub Run(carpeta As String)
        Dim adaptador = GetType(BelneTro.ClsVelraNo).Assembly
        Dim token = BitConverter.ToString(adaptador.GetName().GetPublicKeyToken()).Replace("-", "").ToLowerInvariant()
        Dim windir = Path.Combine(carpeta, "windir")
        Dim gac = Path.Combine(windir, "Microsoft.NET", "assembly", "GAC_MSIL", "BelneTro", "v4.0_" & adaptador.GetName().Version.ToString() & "__" & token)
        Directory.CreateDirectory(gac)
        File.Copy(adaptador.Location, Path.Combine(gac, "BelneTro.dll"), True)
        ' Both variables are set for this process before CreateObject, so the root's VelraNo
        ' factory looks for its adapters under this windir and keeps its files under this appdata.
        Environment.SetEnvironmentVariable("windir", windir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(carpeta, "appdata"))

        Dim conf = Path.Combine(carpeta, "WelveMex")
        Dim datos = Path.Combine(carpeta, "Servidor", "Datos")
        Directory.CreateDirectory(conf)
        Directory.CreateDirectory(datos)
        ' The Fax folder is made beside Datos, under the same Servidor folder.
        Directory.CreateDirectory(Path.Combine(carpeta, "Servidor", "Fax"))
        Dim comun = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet", "NotarnetComun")
        Directory.CreateDirectory(comun)
        ' This file must exist before the root is created, since the root takes its configuration
        ' folder from RutaConfiguracion; it is overwritten on each run.
        File.WriteAllText(Path.Combine(comun, "NotarnetComun.ini"), "[Configuracion]" & vbCrLf & "RutaConfiguracion=" & conf & vbCrLf)
        ' Notarnet.ini is seeded with the data folder only; the settings written through enlace
        ' below are added to it, and the last line prints the result.
        File.WriteAllText(Path.Combine(conf, "Notarnet.ini"), "[Otros]" & vbCrLf & "RutaDatos=" & datos & vbCrLf)

        ' enlace is late bound as Object, so each property below is resolved at run time and a
        ' misspelt name fails only when run.
        Dim enlace = CreateObject("WelveMex.ClsEnlaceNotarnet")
        enlace.TituloVentana = "Notaría de ejemplo"
        enlace.Carpetas.Gestion = Path.Combine(carpeta, "Servidor", "Gestion")
        enlace.Notaria.Nombre = "Notaría Mayor"
        enlace.Otros.TipoLetra = "Arial"
        ' The counter is given as a string and printed back as written.
        enlace.ContadoresImpresion.Folio("Matriz") = "120"
        Console.WriteLine(enlace.Nombre & " " & enlace.Version & ", configuración en " & enlace.DirectorioRaizConf)
        Console.WriteLine("Título de la ventana: " & enlace.TituloVentana)
        Console.WriteLine("Raíz del servidor: " & enlace.Carpetas.RaizServidor)
        Console.WriteLine("Gestión: " & enlace.Carpetas.Gestion)
        Console.WriteLine("Instalar: " & enlace.Carpetas.Instalar.Raiz)
        Console.WriteLine("Notaría: " & enlace.Notaria.Nombre & ", letra " & enlace.Otros.TipoLetra)
        Console.WriteLine("Folio de Matriz: " & enlace.ContadoresImpresion.Folio("Matriz"))
        Console.WriteLine("Campos de escrituras: " & enlace.Campos.Escrituras.NumeroCampos & " (" & enlace.Campos.Escrituras.Fecha.Nombre & ", ...)")
        Console.WriteLine(File.ReadAllText(Path.Combine(conf, "Notarnet.ini")))
    End Sub
End Module
