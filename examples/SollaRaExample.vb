Imports System.IO

''' <summary>
''' 006 SollaRa as the office's main application uses it: the root by its COM name, pointed at a
''' configuration folder that the example makes, then some settings written and read back.
''' </summary>
Module SollaRaExample
    Sub Run(carpeta As String)
        ' The INI files come through IBelneTro's factory, which takes 009's adapters from a GAC
        ' laid out under %windir% (as in the example velrano).
        Dim belnetro = GetType(BelneTro.ClsVelraNo).Assembly.GetName()
        Dim token = String.Concat(belnetro.GetPublicKeyToken().Select(Function(b) b.ToString("x2")))
        Dim windir = Path.Combine(carpeta, "windir")
        Dim gac = Path.Combine(windir, "Microsoft.NET\assembly\GAC_MSIL\BelneTro", "v4.0_" & belnetro.Version.ToString() & "__" & token)
        Directory.CreateDirectory(gac)
        File.Copy(GetType(BelneTro.ClsVelraNo).Assembly.Location, Path.Combine(gac, "BelneTro.dll"), True)
        Environment.SetEnvironmentVariable("windir", windir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(carpeta, "appdata"))

        Dim conf = Path.Combine(carpeta, "sollara", "Conf")
        Dim datos = Path.Combine(carpeta, "sollara", "Datos")
        Directory.CreateDirectory(conf)
        Directory.CreateDirectory(datos)

        Dim enlace = CreateObject("SollaRa.ClsEnlaceLorvivex")
        enlace.DirectorioRaizConf = conf
        enlace.Carpetas.Datos = datos
        enlace.DirectorioRaizConf = conf
        enlace.TituloVentana = "Notaría de ejemplo"
        enlace.Notaria.Nombre = "Notaría de la Plaza"
        enlace.Notaria.Localidad_Nombre = "Toledo"
        enlace.Impresoras.Matriz.Nombre = "Impresora de matrices"
        enlace.Otros.ActLey10_2010 = ISollaRa.EnumActLey10_2010.No

        Console.WriteLine(enlace.Nombre & " " & enlace.Version & ", configuración en " & enlace.DirectorioRaizConf)
        Console.WriteLine("Título de la ventana: " & enlace.TituloVentana)
        Console.WriteLine("Notaría: " & enlace.Notaria.Nombre & " (" & enlace.Notaria.Localidad_Nombre & ")")
        Console.WriteLine("Datos: " & enlace.Carpetas.Datos & "; Notario.mdb: " & enlace.Archivos.NotarioMdb)
        Console.WriteLine("Impresora de la matriz: " & enlace.Impresoras.Impresora("Matriz").Nombre)
        Console.WriteLine("ActLey10_2010: " & CType(enlace.Otros.ActLey10_2010, ISollaRa.EnumActLey10_2010).ToString())
        Console.WriteLine("Campos de testamentos: " & enlace.Campos.Testamentos.NumeroCampos & " (" & Path.Combine(conf, "Testam.ini") & ")")
        Console.WriteLine(File.ReadAllText(Path.Combine(conf, "Notarnet.ini")))
    End Sub
End Module
