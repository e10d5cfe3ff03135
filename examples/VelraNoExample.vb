Imports System.IO

''' <summary>
''' The VelraNo family: a %windir% laid out as the .NET 4 GAC holding 009's adapters, then 014's
''' ClsFactory (through 010) hands out an INI file and a hash as the office's programs ask for them.
''' </summary>
Module VelraNoExample
    Sub Run(carpeta As String)
        Dim adaptador = GetType(BelneTro.ClsVelraNo).Assembly
        Dim token = BitConverter.ToString(adaptador.GetName().GetPublicKeyToken()).Replace("-", "").ToLowerInvariant()
        Dim windir = Path.Combine(carpeta, "windir")
        Dim gac = Path.Combine(windir, "Microsoft.NET", "assembly", "GAC_MSIL", "BelneTro", "v4.0_" & adaptador.GetName().Version.ToString() & "__" & token)
        Directory.CreateDirectory(gac)
        File.Copy(adaptador.Location, Path.Combine(gac, "BelneTro.dll"), True)
        Environment.SetEnvironmentVariable("windir", windir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(carpeta, "appdata"))

        Dim fabrica As New IVelraNo_3_0_2.ClsFactory()
        Dim ini = fabrica.NewClsIni(Path.Combine(carpeta, "Notarnet.ini"))
        ini.WriteEntry("General", "RutaDatos", carpeta)
        Console.WriteLine("IIni served by " & ini.GetType().AssemblyQualifiedName)
        Console.WriteLine("[General] RutaDatos = " & ini.ReadEntry("General", "RutaDatos"))
        Console.WriteLine("SHA-1 of Notarnet.ini: " & fabrica.NewClsHash().ComputeSha1(ini.Path))
        Console.WriteLine("Factory cache: " & File.ReadAllText(Path.Combine(carpeta, "appdata", "Lorvivex", "InterfaceFactoryFromGAC", "InterfaceFactoryFromGAC.xml")))
    End Sub
End Module
