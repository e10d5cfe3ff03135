Imports System.IO

''' <summary>
''' 025 PelleVan through its COM classes (017 IxroVel), as the office's main application uses them:
''' the configuration folder named in the shared LorvivexComun.ini, the root, a policy and the
''' identity settings created by their COM names (the client holds their types, as through a type
''' library), settings written and read back.
''' </summary>
Module IxroVelExample
    Sub Run(carpeta As String)
        Dim conf = Path.Combine(carpeta, "ixrovel", "conf")
        Dim servidor = Path.Combine(carpeta, "ixrovel", "servidor")
        Directory.CreateDirectory(conf)
        Directory.CreateDirectory(Path.Combine(servidor, "Datos"))
        Directory.CreateDirectory(Path.Combine(servidor, "Polizas"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(carpeta, "ixrovel", "appdata"))
        ' The Windows folder, where the VelraNo factory of the root looks for its GAC.
        Environment.SetEnvironmentVariable("windir", Directory.CreateDirectory(Path.Combine(carpeta, "ixrovel", "windir")).FullName)
        Dim comun = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "LorvivexComun")
        Directory.CreateDirectory(comun)
        Call New DalneRel.ClsIni(Path.Combine(comun, "LorvivexComun.ini")).WriteEntry("Configuracion", "RutaConfiguracion", conf)

        Dim en As IxroVel.EnlaceNotarnet = CreateObject("IxroVel.EnlaceNotarnet")
        en.TituloVentana = "Notaría de ejemplo"
        en.Carpetas.Datos = Path.Combine(servidor, "Datos")
        en.Notaria.Nombre = "Notaría Mayor"
        en.Notarios.Nombre(1) = "Ana Pérez"
        Console.WriteLine(en.Nombre & " in " & en.DirectorioRaizConf)
        Console.WriteLine("TituloVentana = " & en.TituloVentana)
        Console.WriteLine("Carpetas.Datos = " & en.Carpetas.Datos & ", RaizServidor = " & en.Carpetas.RaizServidor)
        Console.WriteLine("Notaria.Nombre = " & en.Notaria.Nombre & ", Notario 1 = " & en.Notarios.Nombre(1))

        Dim polizas As IxroVel.Polizas = CreateObject("IxroVel.Polizas")
        polizas.Carpetas.DocUni.Polizas = Path.Combine(servidor, "Polizas")
        polizas.Otros.Notarios = "1"
        Dim poliza As IxroVel.DatosPoliza = polizas.NewDatosPolizaFromNumeroCompleto("01230045")
        poliza.FechaFirma = "02/03/2023"
        Console.WriteLine("Póliza 01230045: " & poliza.PathIni & ", FechaFirma = " & polizas.NewDatosPolizaFromPath(poliza.PathIni).FechaFirma)

        Dim identidad As IxroVel.Identidad = CreateObject("IxroVel.Identidad")
        identidad.Carpetas.InstalacionDI = Path.Combine(servidor, "EscanDI")
        Console.WriteLine("Identidad: InstalacionDI = " & identidad.Carpetas.InstalacionDI & ", Log = " & identidad.Carpetas.Log & ", Notaria = " & identidad.Notaria.Nombre)
    End Sub
End Module
