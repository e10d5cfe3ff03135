' Builds the relative folder path where a scanned policy document is stored, and creates the
' folders on disk along the way. cRutaPolizas first resolves the base folder: it uses
' DocUni.Polizas, or falls back to Raiz plus "Polizas\" and saves that back into the
' configuration. It then adds a year subfolder, an optional notary subfolder and a number-range
' subfolder, and returns the path relative to that base. RutaIniDatosPoliza puts the base folder
' in front and appends TipoDoc. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports System.IO
Imports IVelraNo_3_0_2

Public Class ClsArchivosPolizas
    ''' <summary>
    ''' Supplies the Carpetas and Otros configuration that cRutaPolizas reads and, in one case,
    ''' writes.
    ''' </summary>
    Private _parent As ClsPolizas = Nothing

    Friend Sub New(ByVal parent As ClsPolizas)
        Me._parent = parent
    End Sub

    ''' <summary>
    ''' Picks the numeric tail of a full number by its length. Length 8 keeps the last 4 characters,
    ''' e.g. "12345678" gives "5678". Length 9 keeps the last 4 if it starts with "-", otherwise the
    ''' last 5. Length 10 keeps the last 5. Any other length is returned unchanged. cRutaPolizas
    ''' parses the result as an integer to choose the range folder.
    ''' </summary>
    Public Function ExtraerNumeroDeProtocoloCompleto(ByVal strNumCompleto As String) As String
        Dim strNumSinSuf As String = strNumCompleto
        Select Case Len(strNumCompleto)
            Case 8
                strNumSinSuf = Right(strNumCompleto, 4)
            Case 9
                If Left(strNumCompleto, 1) = "-" Then
                    strNumSinSuf = Right(strNumCompleto, 4)
                Else
                    strNumSinSuf = Right(strNumCompleto, 5)
                End If
            Case 10
                strNumSinSuf = Right(strNumCompleto, 5)
        End Select
        Return strNumSinSuf
    End Function

    ' ATENCÍON:	ACEPTA VARIOS TIPOS DE ENTRADA PARA EL NÚMERO DE PÓLIZA:
    '						8 (7NNNNNNX ó NNNNNX) 					-> 7NNNNNNX ó NNNNNX
    '						9 (7 NNNNNNX ó 7NNNNNNX ó -NNNNNX) 		-> 7NNNNNNX ó NNNNNX
    '						10 (7 NNNNNNX ó 7NNNNNNX)				-> 7NNNNNNX
    Public Function cRutaPolizas(ByVal a As String, ByVal EstaEnRaizAntesActualizacion As Boolean) As String
        ' Holds the path relative to the Polizas base folder; an empty string returned from this
        ' method signals a configuration error already shown to the user.
        Dim strRutaResultado As String
        Dim strNumAnio As String
        Dim intNumSinSuf As Integer

        Dim strSubcarpetaNota As String

        ' Ruta base notarnet
        Dim strRuta As String = _parent.Carpetas.DocUni.Polizas
        ' With no Polizas path configured, the root is uppercased and "Polizas\" is added beneath
        ' it. The folder is created and the path is stored, so later calls and RutaIniDatosPoliza
        ' find it set.
        If strRuta = "" Then
            strRuta = _parent.Carpetas.DocUni.Raiz.ToUpper()
            If strRuta = "" Then
                MsgBox("No está definida la ruta de Pólizas Escaneadas. Vaya al Configurador de Rutas e indique dondes se encuentran los documentos escaneados.", vbCritical, "ERROR DE CONFIGURACIÓN")
                Return ""
            Else
                If Right(strRuta, 1) <> "\" Then
                    strRuta = strRuta & "\"
                End If
                ' The root already ends in "\", so "c:\notarnet" becomes "C:\NOTARNET\Polizas\".
                strRuta = Path.Combine(strRuta, "Polizas\")
                If Not System.IO.Directory.Exists(strRuta) Then
                    System.IO.Directory.CreateDirectory(strRuta)
                End If

                _parent.Carpetas.DocUni.Polizas = strRuta

                MsgBox("NUEVA UTILIDAD NOTARNET. CREACION AUTOMÁTICA DE INDUBITACION DE POLIZAS ESCANEADAS, CERTIFICADOS,..." & vbCr & "SE HA CREADO LA RUTA " & strRuta, vbInformation, "ENLACE NOTARNET.- GENERAR POLIZAS")
            End If
        Else
            ' A configured path only gets a trailing "\"; unlike the fallback it is never created,
            ' so a missing folder is reported as an error.
            If Right(strRuta, 1) <> "\" Then
                strRuta = strRuta & "\"
            End If
            If Not System.IO.Directory.Exists(strRuta) Then
                MsgBox("No se encuentra la carpeta de la ruta de Pólizas Escaneadas " & strRuta & vbCr & "Vaya al Configurador de Rutas e indique dondes se encuentran las imágenes de las pólizas.", vbCritical, "ERROR DE CONFIGURACIÓN")
                Return ""
            End If
        End If

        ' Leer nº de notarios de la notaria
        Dim nNotarios As Integer = 0
        ' The notary count decides below whether a per-notary subfolder is added.
        If Not Integer.TryParse(_parent.Otros.Notarios.Trim, nNotarios) Then
            MsgBox("El nº de notarios indicado en la configuración no es correcto. Debe ser un dato numérico", MsgBoxStyle.Critical, "ERROR DE CONFIGURACIÓN")
            Return ""
        End If

        ' Extraemos la subcarpeta del año
        If Left(a, 1) = "-" Then
            ' Mid is 1-based; the leading "-" shifts the year one place right, so "ABCDEFGH" and
            ' "-ABCDEF" both give "CD".
            strNumAnio = Mid(a, 4, 2)
        Else
            strNumAnio = Mid(a, 3, 2)
        End If

        ' Comprobamos que existe la subcarpeta del año
        strRuta = Path.Combine(strRuta, strNumAnio)

        If Not System.IO.Directory.Exists(strRuta) Then
            System.IO.Directory.CreateDirectory(strRuta)
        End If

        ' Extraemos el número del archivo
        If Not Integer.TryParse(ExtraerNumeroDeProtocoloCompleto(a), intNumSinSuf) Then
            ' After this message execution continues with intNumSinSuf still 0, which places the
            ' path in the first range folder.
            MsgBox("No se ha podido extraer el nº correctamente de " & a, MsgBoxStyle.Critical, "ERROR DE CONFIGURACIÓN")
        End If

        ' Subcarpeta de nota (si sólo hay una, no hay subcarpeta)
        strSubcarpetaNota = ""
        ' Any count other than exactly 1, including 0, adds "\Nota" plus the two characters after
        ' an optional "-"; "-ABCDEF" and "ABCDEFGH" both give "\NotaAB".
        If nNotarios <> 1 Then
            If Left(a, 1) = "-" Then
                strSubcarpetaNota = "\Nota" & Mid(a, 2, 2)
            Else
                strSubcarpetaNota = "\Nota" & Left(a, 2)
            End If
        End If


        ' Comprobamos que la subcarpeta de nota existe
        If Not System.IO.Directory.Exists(strRuta & strSubcarpetaNota) Then
            System.IO.Directory.CreateDirectory(strRuta & strSubcarpetaNota)
        End If

        ' Subcarpeta de número de póliza
        If intNumSinSuf < 0 Then
            ' A value parsed with a minus sign is made positive so it is bucketed by magnitude.
            intNumSinSuf = intNumSinSuf * (-1)
        End If
        ' Extraemos la subcarpeta del número
        If intNumSinSuf <= 1500 Then
            strSubcarpetaNota &= "\N-1-1500"
        ElseIf intNumSinSuf <= 3000 Then
            strSubcarpetaNota &= "\N-1500-3000"
        ElseIf intNumSinSuf <= 4500 Then
            strSubcarpetaNota &= "\N-3000-4500"
        ElseIf intNumSinSuf <= 6000 Then
            strSubcarpetaNota &= "\N-4500-6000"
        ElseIf intNumSinSuf <= 7500 Then
            strSubcarpetaNota &= "\N-6000-7500"
        ElseIf intNumSinSuf <= 9000 Then
            strSubcarpetaNota &= "\N-7500-9000"
        Else
            strSubcarpetaNota &= "\N-9000-F"
        End If

        ' CreateDirectory also creates missing intermediate folders, so the notary and range
        ' levels are made in one call if needed.
        If Not System.IO.Directory.Exists(strRuta & strSubcarpetaNota) Then
            System.IO.Directory.CreateDirectory(strRuta & strSubcarpetaNota)
        End If

        ' Only folders are created; the final segment is the number itself, and the base folder is
        ' left for the caller to prepend.
        strRutaResultado = strNumAnio & strSubcarpetaNota & "\" & a ' Si puede leer el nº de póliza, devolverá (por ejemplo) 11\Nota1\N-1-1500\110058R
        Return strRutaResultado
    End Function

    Public Function RutaIniDatosPoliza(ByVal NumPolizaCompleto As String, ByVal TipoDoc As String) As String
        ' This call may set DocUni.Polizas, so the base path must be read after it, not before.
        Dim rutaPoliza As String = Trim(cRutaPolizas(Trim(NumPolizaCompleto), False))
        ' An empty result means the error was already shown in a message box.
        If rutaPoliza = "" Then Return ""
        ' Nos aseguramos de que termina en \.
        Dim strRutaPolizas As String = UCase(_parent.Carpetas.DocUni.Polizas)
        If Not (Right(strRutaPolizas, 1) = "\") Then strRutaPolizas = strRutaPolizas & "\"
        ' TipoDoc is appended with no separator, so it acts as a suffix on the file name, e.g.
        ' "C:\P\" & "CD\N-1-1500\ABCDEFGH" & TipoDoc.
        Return strRutaPolizas & rutaPoliza & TipoDoc
    End Function

End Class
