''' <summary>
''' Moves a list of files into one folder under new .jpg names that share a timestamp prefix and
''' carry three-digit sequence numbers, and rotates a loaded image by 180 degrees before saving it
''' back to disk. MoverListaArchivos picks each file's number from its place in the list and uses
''' RellenaCerosIzda to pad that number. For more than three files, it interleaves the first half of
''' the list with the second half. obmezaRotarImagen works on an image held by the shared
''' ntnGdPicture imaging object, so its _ImageId must be set before Rotar180Grados runs. After a
''' fallback save, both the id and the path refer to the new copy.
''' </summary>
Public Class ScanSnapSV600_Intercalador
    Public Function MoverListaArchivos(comandos As List(Of String), RutaCarpetasImagenesSinProcesar As String) As Resultado
        Dim oRes As New Resultado
        Const Extension As String = ".jpg"
        oRes.Codigo = EResultado.Correcto
        ' An empty or null folder path returns ErrorRutas before any file is moved.
        If String.IsNullOrEmpty(RutaCarpetasImagenesSinProcesar) Then
            oRes.Codigo = EResultado.ErrorRutas
            Return oRes
        End If
        ' The folder string is joined to the file name with no separator, so it must end with one
        ' for the files to land inside the folder. Every name shares the same Now.ToFileTime
        ' prefix, giving names such as prefix_001.jpg.
        Dim RutaCompleta As String = RutaCarpetasImagenesSinProcesar
        Dim RutaCompletaAux As String = ""
        RutaCompleta += Now.ToFileTime & "_"
        ' Lists of up to three files keep their order. An empty list falls into Case Else, where
        ' nothing is moved and Correcto is still returned.
        Select Case comandos.Count
            Case 1
                RutaCompletaAux = RutaCompleta & "001" & Extension
                Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(0), RutaCompletaAux)
            Case 2
                RutaCompletaAux = RutaCompleta & "001" & Extension
                Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(0), RutaCompletaAux)
                RutaCompletaAux = RutaCompleta & "002" & Extension
                Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(1), RutaCompletaAux)
            Case 3
                RutaCompletaAux = RutaCompleta & "001" & Extension
                Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(0), RutaCompletaAux)
                RutaCompletaAux = RutaCompleta & "002" & Extension
                Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(1), RutaCompletaAux)
                RutaCompletaAux = RutaCompleta & "003" & Extension
                Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(2), RutaCompletaAux)
            Case Else
                'Miramos si el contador de ficheros es impar
                Dim NumElemDelegacion As Double = 0
                Dim i As Double
                ' This tests whether the count is odd. For 5 files, 5/2 - Int(5/2) = 0.5, so the
                ' last file takes the final number 005 and is left out of the pairing.
                If comandos.Count / 2 - Int(comandos.Count / 2) > 0 Then
                    'Impar
                    RutaCompletaAux = RutaCompleta & RellenaCerosIzda(comandos.Count, 3) & Extension
                    Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(comandos.Count - 1), RutaCompletaAux)
                End If
                'Los Ficheros pares se van colocando en las primeras posiciones
                NumElemDelegacion = Int(comandos.Count / 2)
                ' Item i of the first half takes the odd number 2i+1, and its partner at
                ' i+NumElemDelegacion takes 2i+2. For files a,b,c,d,e: a becomes 001, c becomes
                ' 002, b becomes 003 and d becomes 004, while e is already at 005.
                For i = 0 To NumElemDelegacion - 1
                    RutaCompletaAux = RutaCompleta & RellenaCerosIzda(i * 2 + 1, 3) & Extension
                    Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(i), RutaCompletaAux)
                    RutaCompletaAux = RutaCompleta & RellenaCerosIzda(i * 2 + 2, 3) & Extension
                    Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(comandos.Item(i + NumElemDelegacion), RutaCompletaAux)
                Next
        End Select
        Return oRes
    End Function
    ''' <summary>
    ''' Left-pads the text with zeros up to plimite characters. The integer arguments above arrive
    ''' as text, so 7 gives 007, and 1234 stays 1234 because it is already long enough.
    ''' </summary>
    Function RellenaCerosIzda(vcad As String, plimite As Integer) As String
        ' On any error, control jumps to L1, which resumes at Trp and exits, returning whatever
        ' was last assigned, which at first is the empty string.
        On Error GoTo L1
        RellenaCerosIzda = ""
        If Len(vcad) >= plimite Then RellenaCerosIzda = vcad : Exit Function
        Dim vcadret = vcad
        Dim i As Integer
        For i = 1 To plimite - Len(vcad) : vcadret = "0" & vcadret : Next
        RellenaCerosIzda = vcadret
Trp:    On Error Resume Next : Exit Function
L1:     Resume Trp
        Resume
    End Function
End Class

''' <summary>
''' Holds one image path and the GdPicture image id loaded from it; the constructor sets only the
''' path.
''' </summary>
Class obmezaRotarImagen
    Public sRutaCompleta As String
    Public Property _ImageId As Integer
    Public Sub New(pRutaCompelta As String)
        Me.sRutaCompleta = pRutaCompelta
    End Sub
    Public Function Rotar180Grados() As Resultado
        Dim oRes As New Resultado
        oRes.Codigo = EResultado.Correcto
        Dim Extension = IO.Path.GetExtension(sRutaCompleta)
        'Rotamos la imagen
        ntnGdPicture.oGdPictureImaging.Rotate(_ImageId, System.Drawing.RotateFlipType.Rotate180FlipNone)
        ' The comparison ignores case and accepts .jpg and .jpeg; any other extension is written as uncompressed TIFF.
        If Extension.Equals(".jpg", StringComparison.OrdinalIgnoreCase) OrElse Extension.Equals(".jpeg", StringComparison.OrdinalIgnoreCase) Then
            'Reemplazamos la imagen original
            ntnGdPicture.oGdPictureImaging.SaveAsJPEG(_ImageId, sRutaCompleta, 100)
            ' If overwriting the original fails, the rotated image is saved beside it with _rotada
            ' before the extension, so scan.jpg becomes scan_rotada.jpg.
            If ntnGdPicture.oGdPictureImaging.GetStat <> GdPicture9.GdPictureStatus.OK Then
                'Salvamos con otro nombre
                Dim NewRuta As String = sRutaCompleta.Substring(0, sRutaCompleta.Length - Extension.Length) & "_rotada" & Extension
                ntnGdPicture.oGdPictureImaging.SaveAsJPEG(_ImageId, NewRuta, 100)
                If ntnGdPicture.oGdPictureImaging.GetStat <> GdPicture9.GdPictureStatus.OK Then
                    'Hay un error de lectura de la imagen con lo que la saltamos.
                    oRes.Codigo = EResultado.ErrorImagen
                    oRes.Texto = ntnGdPicture.oGdPictureImaging.GetStat.ToString & ". No se ha podido Rotar la Imagen"
                Else
                    ' After a successful fallback save, the old image is released and the new file
                    ' is loaded, so _ImageId and sRutaCompleta both refer to the _rotada copy for
                    ' later callers.
                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
                    _ImageId = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(NewRuta)
                    sRutaCompleta = NewRuta
                    oRes.Codigo = EResultado.Correcto
                End If
            End If
        Else
            ' Every non-JPEG image is written to the same path as uncompressed TIFF, whatever its
            ' extension.
            ntnGdPicture.oGdPictureImaging.SaveAsTIFF(_ImageId, sRutaCompleta, GdPicture9.TiffCompression.TiffCompressionNONE)
            If ntnGdPicture.oGdPictureImaging.GetStat <> GdPicture9.GdPictureStatus.OK Then
                'Salvamos con otro nombre
                Dim NewRuta As String = sRutaCompleta.Replace(".tif", "_rotada.tif")
                ' The fallback name comes from replacing .tif in the path, so a path ending in
                ' .tiff becomes _rotada.tiff.
                ntnGdPicture.oGdPictureImaging.SaveAsTIFF(_ImageId, NewRuta, GdPicture9.TiffCompression.TiffCompressionNONE)
                If ntnGdPicture.oGdPictureImaging.GetStat <> GdPicture9.GdPictureStatus.OK Then
                    'Hay un error de lectura de la imagen con lo que la saltamos.
                    oRes.Codigo = EResultado.ErrorImagen
                    oRes.Texto = ntnGdPicture.oGdPictureImaging.GetStat.ToString & ". No se ha podido Rotar la Imagen"
                Else
                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
                    _ImageId = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(NewRuta)
                    sRutaCompleta = NewRuta
                    oRes.Codigo = EResultado.Correcto
                End If
            End If
        End If
        ' ErrorImagen with the status text is returned only when both saves fail; the rotated
        ' image then stays in memory under the old id.
        Return oRes
    End Function
End Class
