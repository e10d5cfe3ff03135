Imports LorvaRa

''' <summary>015 LorvaRa: a path split and joined, a file moved, logged and hashed.</summary>
Module LorvaRaExample
    Sub Run(carpeta As String)
        Dim p As New ClsPath()
        ' The file is written before DescomponerRuta and the move so that both work on a path that
        ' exists.
        Dim archivo = p.UnirPaths(carpeta, "escritura.txt")
        IO.File.WriteAllText(archivo, "Escritura de poder")
        Dim partes = p.DescomponerRuta(archivo)
        Console.WriteLine("Folder " & partes.Directory & ", name " & partes.FileName & ", extension " & partes.Extension)

        Dim op As New ClsFileOP() With {.ConfirmOperation = False}
        ' Three parts are joined here, which puts the destination in an "archivo" subfolder of
        ' carpeta.
        Dim destino = p.UnirPaths(carpeta, "archivo", "escritura.txt")
        op.AddFiles(archivo, destino)
        Console.WriteLine("Moved to " & destino & ": " & op.MoveFiles())
        Console.WriteLine("SHA-1: " & New ClsHash().ComputeSha1(destino))
        ' The log path is built with backslashes after any "/" in carpeta is replaced, while the
        ' next line prints it with Path.Combine.
        Call New ClsLog(carpeta.Replace("/", "\") & "\NIU.Log").Log("Moved " & destino)
        Console.WriteLine("Logged to " & IO.Path.Combine(carpeta, "NIU.Log"))
    End Sub
End Module
