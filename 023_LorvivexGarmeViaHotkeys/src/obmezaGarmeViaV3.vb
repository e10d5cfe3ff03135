' Wraps two late-bound COM objects, created by ProgID through CreateObject when first read. The
' options object stores the unprocessed-files and images folders, and the scanning object
' processes files, scanner images and blank pages. Most functions forward straight to these
' objects. The wrappers that catch exceptions show the message in a box titled with the main
' window's title and then return False. Helper functions split a name into an expediente id and a
' name at the first "(".
Imports System.Windows
Imports Lorvivex.GarmeVia.Localization

Module obmezaGarmeViaV3
    ''' <summary>
    ''' Untyped (Object), so its calls are late-bound and resolved at run time. Setting it to
    ''' Nothing makes the next read create a fresh instance.
    ''' </summary>
    Public Property opcGarmeVia
        Get
            If IsNothing(_opcGarmeVia) Then _opcGarmeVia = CreateObject("ObmezaGarmeVia.ClsOpcGarmeVia")
            Return _opcGarmeVia
        End Get
        Set(value)
            _opcGarmeVia = value
        End Set
    End Property
    Private _opcGarmeVia

    Public Property clsGarmeVia
        Get
            ' Same lazy creation as opcGarmeVia, for the scanning object.
            If IsNothing(_clsGarmeVia) Then _clsGarmeVia = CreateObject("ObmezaGarmeVia.ClsEscanGarmeVia")
            Return _clsGarmeVia
        End Get
        Set(value)
            _clsGarmeVia = value
        End Set
    End Property

    Private _clsGarmeVia

    Public Function RutaSinProcesarGarmeVia() As String
        Return opcGarmeVia.GetCarpetaSinProcesarObmeza
    End Function

    Public Sub GuardarRutaSinProcesar(RutaCarpeta As String)
        opcGarmeVia.SetCarpetaSinProcesarObmeza(RutaCarpeta)
    End Sub

    Public Function RutaExpedietnesGarmeVia() As String
        Return opcGarmeVia.GetCarpetaImagenesObmeza
    End Function

    Public Sub GuardarRutaExpedientesDigigGen(RutaCarpeta As String)
        opcGarmeVia.SetCarpetaImagenesObmeza(RutaCarpeta)

    End Sub


    ''' <summary>
    ''' No exception handling here, so COM errors reach the caller.
    ''' </summary>
    Public Sub ProcesarCopiaGarmeVia(IdExp As String)
        clsGarmeVia.RecogerDIDesdeArchivoSinOcr(IdExp, False)
    End Sub
    ''' <summary>
    ''' Renombrar imagen
    ''' </summary>
    ''' <param name="CurrentDocument"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RenombrarGarmevia(CurrentDocument As String) As Boolean
        Dim ret As Boolean
        Dim Dup As String
        Dim glExp As String
        Dim Usuario As String
        ret = False
        glExp = ""
        Usuario = ""
        Try
            ' Only glExp is kept from the split; Usuario is cleared again below, and the file name
            ' is split including its extension.
            DesglosarIdExpedientenombre(System.IO.Path.GetFileName(CurrentDocument), glExp, Usuario)
            Dup = ""
            Usuario = ""
            ' Uses the id taken from the file's own name, with the third argument False; 1 is
            ' passed as the last argument.
            ret = clsGarmeVia.ProcesarArchivoGarmeVia(CurrentDocument, CBool(0), CBool(False), False, False, glExp, Usuario, Dup, 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Return ret
    End Function

    Public Function EnviarAGarmevia(IdEdxpedie As String) As Boolean
        Dim ret As Boolean = False
        Dim Dup As String = ""
        Dim Usuario As String = ""
        Try


        ' The picker opens in the unprocessed-files folder. Cancelling returns False without
        ' calling the COM object.
        Dim openFileDialog As New System.Windows.Forms.OpenFileDialog
        openFileDialog.Filter = "Files (*.*)|*.*"
        openFileDialog.Title = HKLocalizeResources.GetString(NameOf(Localization.HotKeys.HKLocationSet.obtenerDesdeArchivo))
        openFileDialog.InitialDirectory = RutaSinProcesarGarmeVia()
        If openFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Same call as in RenombrarGarmevia except that the third argument is True and the id
            ' comes from the caller.
            ret = clsGarmeVia.ProcesarArchivoGarmeVia(openFileDialog.FileName, CBool(0), CBool(1), False, False, IdEdxpedie, Usuario, Dup, 1)
        Else
                Return ret
        End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Return ret

    End Function

    Public Function EnviarCopiaAGarmevia(CurrentDocument As String) As Boolean
        ' The argument left empty takes the COM method's optional default. Exceptions are not
        ' caught here.
        Return clsGarmeVia.ProcesarArchivoGarmeVia(CurrentDocument, CBool(1), False, False, False, "", "", , 1)
    End Function

    ''' <summary>
    ''' Same split as DesglosarIdExpedientenombre, but applied to the file-name part of a full path.
    ''' It always returns True.
    ''' </summary>
    Public Function ObtenerIdExpNombyval(strRutaCompleta As String, ByRef strIdExp As String, ByRef srtrNom As String) As Boolean
        Dim srtNomFich As String
        Dim lngPos As Integer
        srtNomFich = System.IO.Path.GetFileName(strRutaCompleta)
        lngPos = InStr(1, srtNomFich, "(", CompareMethod.Binary)
        ' lngPos > 1 requires "(" after at least one character. If "(" is absent or comes first,
        ' the whole name becomes the id and the name is empty.
        If lngPos > 1 Then
            strIdExp = Mid(srtNomFich, 1, lngPos - 1)
            strIdExp = Mid(srtNomFich, 1, lngPos - 1)
            srtrNom = Mid(srtNomFich, lngPos + 1, Len(srtNomFich) - lngPos - 1)
        Else
            strIdExp = srtNomFich
            srtrNom = ""
        End If

        Return True
    End Function
    Public Function DesglosarIdExpedientenombre(StrNomCompleto As String, ByRef strIdExp As String, ByRef srtrNom As String) As Boolean
        Dim lngPos As Integer
        ' Example "123(Juan)": "(" is at 4, so the id is Mid(1,3) = "123" and the name is Mid(5,
        ' 9-4-1=4) = "Juan". The last character is assumed to be ")".
        lngPos = InStr(1, StrNomCompleto, "(", CompareMethod.Binary)
        If lngPos > 1 Then
            strIdExp = Mid(StrNomCompleto, 1, lngPos - 1)
            srtrNom = Mid(StrNomCompleto, lngPos + 1, Len(StrNomCompleto) - lngPos - 1)
        Else
            strIdExp = StrNomCompleto
            srtrNom = ""
        End If

        Return True
    End Function
    Public Function EliminarCaras(CurrentDocument As String) As Boolean
        ' Forwards directly, so any exception propagates to the caller.
        Return clsGarmeVia.EliminarCarasBlancoTIF(CurrentDocument)
    End Function
    Public Function DigitalizarconGarmeVia(IdEdxpedie As String) As Boolean
        Dim ReTx As Boolean = False
        Try
            ' Positional arguments 2 and True with two omitted optional ones. A COM exception is
            ' shown to the user and then False is returned.
            ReTx = clsGarmeVia.ProcesarImagenEscanerGarmeVia(2, True, IdEdxpedie, , , 1)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Return ReTx
    End Function


End Module
