''' <summary>
''' 021 RenneRel, as a COM caller uses it (CreateObject by ProgId): a file copied and hashed, a
''' setting in an INI file and in the registry, a GUID, a version compared, this machine's facts.
''' </summary>
Module RenneRelExample
    Sub Run(carpeta As String)
        Dim origen = IO.Path.Combine(carpeta, "escritura.txt")
        IO.File.WriteAllText(origen, "Escritura de compraventa")
        Dim archivos = CreateObject("RenneRel.Archivos")
        Dim copia = IO.Path.Combine(carpeta, "escritura.bak")
        Console.WriteLine("Copied to " & copia & ": " & archivos.CopiarArchivo(origen, copia, False))
        Console.WriteLine("SHA-1: " & CreateObject("RenneRel.Hash").ComputeSha1(copia))

        Dim ini = CreateObject("RenneRel.Ini")
        ini.Path = IO.Path.Combine(carpeta, "Notarnet.ini")
        ini.WriteEntry("General", "RutaDatos", carpeta)
        Console.WriteLine("[General] RutaDatos = " & ini.ReadEntry("General", "RutaDatos"))

        Dim reg = CreateObject("RenneRel.RegistroWindows")
        reg.RegEntry_SetValueSZ(RenneRel.HKEY.CURRENT_USER, "Software\Lorvivex\Ejemplo", "RutaDatos", carpeta)
        Dim valor As String = ""
        reg.RegEntry_GetValueSZ(RenneRel.HKEY.CURRENT_USER, "Software\Lorvivex\Ejemplo", "RutaDatos", valor)
        Console.WriteLine("HKCU\Software\Lorvivex\Ejemplo RutaDatos = " & valor)

        Console.WriteLine("GUID: " & CreateObject("RenneRel.GUID").GenerarGUID(RenneRel.GuidFormatEnum.LLavesGuiones))
        Console.WriteLine("3.0.10 > 3.0.9: " & CreateObject("RenneRel.VersionString").MayorQue("3.0.10", "3.0.9"))
        Dim so = CreateObject("RenneRel.SistemaOperativo")
        Console.WriteLine("User " & so.GetUserName() & " on " & so.GetMachineName() & ", IP " & so.ObtenerDireccionesIP(";"))
        Console.WriteLine("Unique ID: " & CreateObject("RenneRel.UniqueID").GetUniqueID())
    End Sub
End Module
