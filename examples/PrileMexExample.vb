Imports System.IO

''' <summary>
''' 008 PrileMex as the office's main application uses it: the root by its COM name, pointed at a
''' configuration folder, some settings written and read back. Its VelraNo objects come through the
''' GAC factory, so %windir% is laid out as the .NET 4 GAC holding 009's adapters first.
''' </summary>
Module PrileMexExample
    Sub Run(carpeta As String)
        Dim adaptador = GetType(BelneTro.ClsVelraNo).Assembly
        Dim token = BitConverter.ToString(adaptador.GetName().GetPublicKeyToken()).Replace("-", "").ToLowerInvariant()
        Dim gac = Path.Combine(carpeta, "windir", "Microsoft.NET", "assembly", "GAC_MSIL", "BelneTro", "v4.0_" & adaptador.GetName().Version.ToString() & "__" & token)
        Directory.CreateDirectory(gac)
        File.Copy(adaptador.Location, Path.Combine(gac, "BelneTro.dll"), True)
        Environment.SetEnvironmentVariable("windir", Path.Combine(carpeta, "windir"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(carpeta, "appdata"))

        Dim conf = Path.Combine(carpeta, "prilemex")
        Dim datos = Path.Combine(conf, "Datos")
        Directory.CreateDirectory(datos)
        Dim db As IPrileMex.IEnlaceLorvivex = CreateObject("PrileMex.ClsEnlaceNotarnet")
        db.DirectorioRaizConf = conf
        db.Carpetas.Datos = datos
        db.TituloVentana = "Notaría de Ejemplo"
        db.Notaria.Nombre = "Notaría Centro"
        db.Notarios.Nombre(1) = "Ana Pérez"
        db.Otros.TipoLetra = "Arial"
        db.Impresoras.Matriz.Nombre = "Laser 1"

        Console.WriteLine(db.Nombre & " " & db.Version & ", configuration in " & db.DirectorioRaizConf)
        Console.WriteLine("Window title: " & db.TituloVentana)
        Console.WriteLine("Data folder: " & db.Carpetas.Datos & " (server root " & db.Carpetas.RaizServidor & ")")
        Console.WriteLine("Notary's office: " & db.Notaria.Nombre & ", notaries: " & db.Notarios.NumeroNotarios & " (" & db.Notarios.Nombre(1) & ")")
        Console.WriteLine("Typeface: " & db.Otros.TipoLetra)
        Console.WriteLine("Deeds printer: " & db.Impresoras.Matriz.Nombre)
        Console.WriteLine("Loan fields: " & db.Campos.Prestamo.NumeroCampos & " (from the default Prestamo.ini)")
        Console.WriteLine("Files written: " & String.Join(", ", Directory.GetFiles(conf).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f)))
    End Sub
End Module
