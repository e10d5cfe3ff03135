''' <summary>
''' 019 ElvoLio, as the main application uses it: the root created by its COM name (here %windir% is
''' a configuration folder that the example makes, with Notarnet.ini naming the data folder), folders,
''' the notary office, a printer profile and its counter written and read back, the field tables.
''' </summary>
Module NotarnetExample
    Sub Run(carpeta As String)
        Dim conf = IO.Path.Combine(carpeta, "Notarnet", "Conf")
        Dim datos = IO.Path.Combine(carpeta, "Notarnet", "Datos", "Config")
        IO.Directory.CreateDirectory(conf)
        IO.Directory.CreateDirectory(datos)
        IO.Directory.CreateDirectory(IO.Path.Combine(carpeta, "Notarnet", "Datos", "Fax"))
        Environment.SetEnvironmentVariable("windir", conf)

        Dim enlace = CreateObject("ElvoLio.EnlaceNotarnet")
        enlace.Carpetas.Datos = datos
        enlace.DirectorioRaizConf = conf ' read again: the general files, Fax.ini and impresor.ini stand by the data folder
        enlace.Carpetas.Gestion = IO.Path.Combine(carpeta, "Notarnet", "Gestion")
        enlace.Notaria.Nombre = "Notaría de Ejemplo"
        enlace.Impresoras.Matriz.Nombre = "PDF"
        enlace.ContadoresImpresion.Folio("Matriz") = "125"
        enlace.Otros.TipoLetra = "Times New Roman"

        Console.WriteLine("Configuration folder: " & enlace.DirectorioRaizConf)
        Console.WriteLine("Carpetas.Datos = " & enlace.Carpetas.Datos)
        Console.WriteLine("Carpetas.Gestion = " & enlace.Carpetas.Gestion)
        Console.WriteLine("Archivos.NotarioMdb = " & enlace.Archivos.NotarioMdb)
        Console.WriteLine("Notaria.Nombre = " & enlace.Notaria.Nombre)
        Console.WriteLine("Impresoras.Matriz.Nombre = " & enlace.Impresoras.Matriz.Nombre)
        Console.WriteLine("ContadoresImpresion.Folio(Matriz) = " & enlace.ContadoresImpresion.Folio("Matriz"))
        Console.WriteLine("Otros.TipoLetra = " & enlace.Otros.TipoLetra)
        Console.WriteLine("IndiceUnico.Carpetas.Puesto = " & enlace.IndiceUnico.Carpetas.Puesto)
        Console.WriteLine("Campos.Compraventas: " & enlace.Campos.Compraventas.NumeroCampos & " fields")
        Dim errores() As String = Nothing, avisos() As String = Nothing, ignorar() As String = Nothing
        Console.WriteLine("Folders verified: " & enlace.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar) &
                          " (" & If(errores Is Nothing, 0, errores.Length) & " errors)")
    End Sub
End Module
