Imports DalneRel

''' <summary>013 DalneRel: settings in an INI file, a file copied, its SHA-1, a version compared.</summary>
Module DalneRelExample
    Sub Run(carpeta As String)
        ' The INI file is created in carpeta, and its path is used again below as the source of
        ' the copy.
        Dim ini As New ClsIni(IO.Path.Combine(carpeta, "Notarnet.ini"))
        ini.WriteEntry("General", "RutaDatos", carpeta)
        Console.WriteLine("[General] RutaDatos = " & ini.ReadEntry("General", "RutaDatos"))
        ' The section names are read back from the file after the write.
        Console.WriteLine("Sections: " & String.Join(", ", ini.ReadSections()))

        Dim op As New ClsFileOP() With {.ConfirmOperation = False}
        Dim copia = IO.Path.Combine(carpeta, "Notarnet.bak")
        op.AddFiles(ini.Path, copia)
        Console.WriteLine("Copied to " & copia & ": " & op.CopyFiles())
        Console.WriteLine("SHA-1: " & New ClsHash().ComputeSha1(copia))
        ' The third parts are 10 and 9, and compared as plain text "3.0.10" would sort below
        ' "3.0.9".
        Console.WriteLine("3.0.10 > 3.0.9: " & New ClsVersionString("3.0.10").MayorQue("3.0.9"))
    End Sub
End Module
