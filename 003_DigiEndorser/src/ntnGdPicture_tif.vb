' Stamps folio text into the pages of a multipage TIFF. It works through ntnGdPicture's shared
' imaging object and the glImageId from CalcularTextoFoliarHelper. FoliarImagenId_TIFdesdeArchvio
' loads the file into glImageId, then FoliarImagenId_TIf walks the pages and calls
' InsertarTextoFoliarTif, which places text in pixels measured from the chosen corner.
' FoliarCaraId_TIf stamps one page of an image that is already loaded. Both page routines read
' glImageId, so a multipage image must be loaded there before either is called.
Imports GdPicture9
Imports System.Runtime.InteropServices

Module ntnGdPicture_tif

    ''' <summary>
    ''' Records whether the loaded image is bitonal; it is refreshed each time FoliarImagenId_TIf
    ''' runs.
    ''' </summary>
    Dim OriginalBlancoyNegro As Boolean = True

    ''' <summary>
    ''' Stamps the TIFF and saves it back over the same path. There is no Try here, so error 504
    ''' with the status text reaches the caller. Returns True only after the save; a page that
    ''' could not be stamped returns False and nothing is saved.
    ''' </summary>
    Public Function FoliarImagenId_TIFdesdeArchvio(ByVal strPathFile As String) As Boolean

        FoliarImagenId_TIFdesdeArchvio = False

        Dim cmdEstado As New GdPictureStatus()

        '*********************************************************
        'ABRIR DOCUMENTO
        '*********************************************************
        ntnGdPicture.oGdPictureImaging.TiffOpenMultiPageForWrite(True)
        'Cerramos el fichero temporal abierto
        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(glImageId)
        ' The previous image was released just above, so only one TIFF is held at a time. The new
        ' id replaces the old one for every routine that reads glImageId.
        glImageId = ntnGdPicture.oGdPictureImaging.TiffCreateMultiPageFromFile(strPathFile)
        cmdEstado = ntnGdPicture.oGdPictureImaging.GetStat()

        ' Both a successful load status and a positive id are required before any page is touched.
        If cmdEstado = GdPictureStatus.OK And glImageId > 0 Then
            If Not FoliarImagenId_TIf() Then
                ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(glImageId)
                Return False
            End If
            ' Both axes are set to 200 dpi before saving. CCITT Group 4 is a bilevel compression,
            ' so the saved pages are black and white.
            ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(glImageId, 200)
            ntnGdPicture.oGdPictureImaging.SetVerticalResolution(glImageId, 200)
            cmdEstado = ntnGdPicture.oGdPictureImaging.TiffSaveMultiPageToFile(glImageId, strPathFile, TiffCompression.TiffCompressionCCITT4)
            If cmdEstado <> GdPictureStatus.OK Then
                ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(glImageId)
                Err.Raise(504, , cmdEstado.ToString())
            End If
        Else
            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(glImageId)
            FoliarImagenId_TIFdesdeArchvio = False
            Err.Raise(504, , cmdEstado.ToString())
        End If

        ' After a successful save, the image is released and ClearGdPicture resets the shared
        ' imaging object.
        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(glImageId)
        ntnGdPicture.oGdPictureImaging.ClearGdPicture()
        FoliarImagenId_TIFdesdeArchvio = True
    End Function

    ''' <summary>
    ''' Uses the same folio numbering as the PDF path. Each page is selected before its width and
    ''' height are read, so pages of different sizes each get their own corner arithmetic. A failing
    ''' page sets the result to False without stopping the loop.
    ''' </summary>
    Public Function FoliarImagenId_TIf() As Boolean
        Dim FunctionStatus As Boolean = True
        Dim cmdEstado As New GdPictureStatus()

        Try
            'MIRAMOS SI ES BIMAGEN
            OriginalBlancoyNegro = ntnGdPicture.oGdPictureImaging.IsBitonal(glImageId)
            Dim iNumTotalPaginasTif As Integer = 0
            iNumTotalPaginasTif = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(glImageId)
            If iNumTotalPaginasTif < 1 Then
                Return (False)
            End If
            Dim iNumTotalCarasFoliar As Integer = 2
            If glConfig.Incremento = 1 Then
                iNumTotalCarasFoliar = 1
            End If

            Dim iNumeroTotalFolios As Integer = CInt(Math.Ceiling(iNumTotalPaginasTif / iNumTotalCarasFoliar))

            Dim lngPag As Integer
            For lngPag = 1 To iNumTotalPaginasTif Step iNumTotalCarasFoliar

                ntnGdPicture.oGdPictureImaging.TiffSelectPage(glImageId, lngPag)
                If Not InsertarTextoFoliarTif(lngPag, CInt(Math.Ceiling(lngPag / iNumTotalCarasFoliar)), iNumeroTotalFolios, ntnGdPicture.oGdPictureImaging.GetWidth(glImageId), ntnGdPicture.oGdPictureImaging.GetHeight(glImageId)) Then
                    FunctionStatus = False
                End If

            Next lngPag

        Catch ex As Exception
            FunctionStatus = False
            MsgBox(ex.Message)
        End Try

        Return FunctionStatus
    End Function

    ''' <summary>
    ''' Offsets are pixels from the image's top-left. A right or bottom corner is reached by
    ''' subtraction: with a width of 1700, a horizontal offset of 100 and Posicion 1, x = 1600.
    ''' </summary>
    Public Function InsertarTextoFoliarTif(ByVal PageActual As Integer, ByVal NumPag As Integer, ByVal PageTotal As Integer _
                                     , ByVal AnchoImagen As Integer, ByVal AltoImagen As Integer) As Boolean
        Dim FunctionStatus As Boolean = True
        Dim cmdEstado As New GdPictureStatus()
        Dim DespalzamientoHorizontal As Integer = 0
        Dim DespalzamientoVertical As Integer = 0

        Try
            ntnGdPicture.oGdPictureImaging.TiffSelectPage(glImageId, PageActual)

            '******************************************************************
            '**************** ORIGEN DE COORDENADAS *********************
            '******************************************************************
            '0-> ARRIBA IZQ - 1 -> ARRIBA DCHA - 2 -> ABAJO  IZQ - 3 -> ABAJO DCHA
            Select Case glConfig.Posicion
                Case 0
                    DespalzamientoHorizontal = glConfig.DespalzamientoHorizontal
                    DespalzamientoVertical = glConfig.DespalzamientoVertical

                Case 1
                    DespalzamientoHorizontal = (AnchoImagen - glConfig.DespalzamientoHorizontal)
                    DespalzamientoVertical = glConfig.DespalzamientoVertical

                Case 2
                    'Origen de coordenadas abajo-izquierda
                    DespalzamientoHorizontal = glConfig.DespalzamientoHorizontal
                    DespalzamientoVertical = (AltoImagen - glConfig.DespalzamientoVertical)

                Case 3
                    'Origen de coordenadas abajo-derecho
                    DespalzamientoHorizontal = (AnchoImagen - glConfig.DespalzamientoHorizontal)
                    DespalzamientoVertical = (AltoImagen - glConfig.DespalzamientoVertical)
                ' Any other Posicion falls back to top-left, unlike the PDF path, which keeps the
                ' current origin.
                Case Else
                    DespalzamientoHorizontal = glConfig.DespalzamientoHorizontal
                    DespalzamientoVertical = glConfig.DespalzamientoVertical

            End Select

            Dim strTexto As String = String.Empty

            strTexto = CalcularTextoFoliarHelper.ObtenerTexto(NumPag, PageTotal)

            ' Bold adds 1, italic adds 2 and embedded adds 4, so each combination gives a distinct
            ' sum from 0 to 7.
            Dim iEstilo As Integer = 0

            If glConfig.FuenteNegrita = 1 Then

                iEstilo += 1

            End If
            If glConfig.FuenteItalica = 1 Then

                iEstilo += 2

            End If
            If glConfig.FuenteEmebedida = 1 Then

                iEstilo += 4

            End If

            '1 negrita (1)
            '2 italica (2)
            '3 italica negrita (1+2)
            '4 embebida (4)
            '5 embebida negrita (1+4)
            '6 embebida italica (2+4)
            '7 embebida negrita italica (1+2+4)

            Dim estilo As GdPicture9.FontStyle = 0

            ' The embedded bit has no style of its own, so sums 4 to 7 pick the same styles as 0
            ' to 3; 4 names the regular style explicitly. A sum of 0 leaves estilo at 0.
            Select Case iEstilo
                Case 1
                    estilo = GdPicture9.FontStyle.FontStyleBold
                Case 2
                    estilo = GdPicture9.FontStyle.FontStyleItalic
                Case 3
                    estilo = GdPicture9.FontStyle.FontStyleBoldItalic
                Case 4
                    estilo = GdPicture9.FontStyle.FontStyleRegular
                Case 5
                    estilo = GdPicture9.FontStyle.FontStyleBold
                Case 6
                    estilo = GdPicture9.FontStyle.FontStyleItalic
                Case 7
                    estilo = GdPicture9.FontStyle.FontStyleBoldItalic
            End Select

            Dim strNomFuente As String = ntnGdPicture.oGdPictureImaging.FontGetName(glConfig.Fuente)
            Dim iTamFuente As Integer = 0

            ' Same size formula as the PDF path, so both outputs use matching text sizes for one
            ' setting.
            iTamFuente = (glConfig.TamFuente * 2) + 8

            ntnGdPicture.oGdPictureImaging.DrawText(glImageId, strTexto, DespalzamientoHorizontal, DespalzamientoVertical, iTamFuente, estilo, Color.Black, strNomFuente, True)

        Catch ex As Exception
            FunctionStatus = False
            MsgBox(ex.Message)
        End Try

        Return FunctionStatus
    End Function

    ''' <summary>
    ''' Stamps a single page of the loaded image. In two-face mode an even page returns True without
    ''' drawing; with 6 pages, page 4 is skipped and page 5 gets folio 3 of 3. It returns True
    ''' whenever no exception escapes, whatever InsertarTextoFoliarTif reports.
    ''' </summary>
    Public Function FoliarCaraId_TIf(ByVal NumCaraFoliar As Integer) As Boolean

        Dim FunctionStatus As Boolean = True
        Dim cmdEstado As New GdPictureStatus()

        Try

            Dim iNumTotalPaginasTif As Integer = 0
            iNumTotalPaginasTif = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(glImageId)
            ' An image with no pages returns False before any drawing.
            If iNumTotalPaginasTif < 1 Then
                Return (False)
            End If
            Dim iNumTotalCarasFoliar As Integer = 2
            If glConfig.Incremento = 1 Then
                iNumTotalCarasFoliar = 1
            End If

            Dim iNumeroTotalFolios As Integer = CInt(Math.Ceiling(iNumTotalPaginasTif / iNumTotalCarasFoliar))


            If iNumTotalCarasFoliar = 2 Then
                If NumCaraFoliar Mod 2 = 0 Then
                    Return (True)
                End If
            End If

            ' The page is selected before its size is read, so the width and height passed on
            ' belong to NumCaraFoliar.
            ntnGdPicture.oGdPictureImaging.TiffSelectPage(glImageId, NumCaraFoliar)
            InsertarTextoFoliarTif(NumCaraFoliar, CInt(Math.Ceiling(NumCaraFoliar / iNumTotalCarasFoliar)), iNumeroTotalFolios, ntnGdPicture.oGdPictureImaging.GetWidth(glImageId), ntnGdPicture.oGdPictureImaging.GetHeight(glImageId))


        Catch ex As Exception
            FunctionStatus = False
            MsgBox(ex.Message)
        End Try

        Return FunctionStatus
    End Function

End Module
