' Wraps two late-bound COM objects that are created by ProgID on first use and cached in module
' fields. One supplies and stores folder paths; the other is handed documents, expedient ids and
' scanner requests. Each wrapper passes fixed flag arguments and converts the result with CBool.
' Most wrappers catch exceptions, show the message in a message box and return False. Two helpers
' split a name at its first "(" into an id part and a name part.
Imports System.Windows
Imports Lorvivex.GarmeVia.Localization
Module ntnGarmeViaV3
    ''' <summary>
    ''' Cached instance; assigning Nothing through the setter makes the next Get create a fresh
    ''' object.
    ''' </summary>
    Private _opcGarmeVia As Object
    Public Property opcGarmeVia() As Object
        Get

            ' CreateObject resolves the ProgID at run time, so an unregistered component fails
            ' here on first access rather than at startup.
            If IsNothing(_opcGarmeVia) Then

                ''OPC
                _opcGarmeVia = CreateObject("NtnGarmeVia.ClsOpcGarmeVia")

            End If

            Return _opcGarmeVia
        End Get
        Set(ByVal value As Object)
            _opcGarmeVia = value
        End Set
    End Property
    Private _clsGarmeVia As Object
    Public Property clsGarmeVia() As Object
        Get

            ' Same lazy creation and reuse as opcGarmeVia.
            If IsNothing(_clsGarmeVia) Then
                _clsGarmeVia = CreateObject("NtnGarmeVia.ClsEscanGarmeVia")
            End If

            Return _clsGarmeVia
        End Get
        Set(ByVal value As Object)
            _clsGarmeVia = value
        End Set
    End Property
    Function RutaSinProcesarGarmeVia() As String
        ' Late-bound call on Object: the member is resolved only at run time, which requires
        ' Option Strict Off, and a misspelled name fails only when executed.
        Return opcGarmeVia.GetCarpetaSinProcesarNtn()
    End Function
    Sub GuardarRutaSinProcesar(ByVal RutaCarpeta As String)
        opcGarmeVia.SetCarpetaSinProcesarNtn(RutaCarpeta)
    End Sub
    Function RutaExpedietnesGarmeVia() As String
        Return opcGarmeVia.GetCarpetaImagenesNtn()
    End Function
    Sub GuardarRutaExpedientesDigigGen(ByVal RutaCarpeta As String)
        opcGarmeVia.SetCarpetaImagenesNtn(RutaCarpeta)
    End Sub
    Sub ProcesarCopiaGarmeVia(ByVal IdExp As String)
        clsGarmeVia.RecogerDIDesdeArchivoSinOcr(IdExp, False)
    End Sub
    Function RenombrarGarmevia(ByVal CurrentDocument As String) As Boolean
        Dim Resultado As Boolean = False
        Dim StrIdexp As String
        Dim strNom As String = ""
        Dim strSolicitante As String = ""
        Try
            ' Only strNom, the text before the first "(", is kept. The parsed name goes into
            ' strSolicitante, which is then reset to empty before the processing call.
            DesglosarIdExpedientenombre(System.IO.Path.GetFileName(CurrentDocument), strNom, strSolicitante)
            StrIdexp = ""
            strSolicitante = ""

            Resultado = CBool(clsGarmeVia.ProcesarArchivoGarmeVia(CurrentDocument, False, False, False, False, strNom, strSolicitante, StrIdexp, 1))
        Catch ex As Exception
            ' New String(ex.Message.ToArray()) yields the same text as the message.
            MessageBox.Show(New String(ex.Message.ToArray()))
        End Try

        Return Resultado
    End Function
    Function EnviarAGarmevia(ByVal IdEdxpedie As String) As Boolean

        Dim Resultado As Boolean = False

        Dim StrIdexp As String = ""
        Dim strNom As String = ""


        Try
            ' Building the dialog calls RutaSinProcesarGarmeVia, so the settings COM object is
            ' created before the dialog appears.
            Dim openFileDialog As New System.Windows.Forms.OpenFileDialog() With { _
                 .Filter = "Files (*.*)|*.*", _
                 .Title = HKLocalizeResources.GetString(NameOf(HKLocationSet.FilesExtensionTitle)), _
                 .InitialDirectory = RutaSinProcesarGarmeVia() _
            }

            ' If the user cancels or closes the dialog, the method returns False without calling
            ' the processing object.
            If openFileDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Return Resultado
            End If

            ' The expedient id goes in the sixth argument, the slot where RenombrarGarmevia passes
            ' the parsed id part.
            Resultado = CBool(clsGarmeVia.ProcesarArchivoGarmeVia(openFileDialog.FileName, False, False, False, False, IdEdxpedie, strNom, StrIdexp, 1))
        Catch ex As Exception
            MessageBox.Show(New String(ex.Message.ToArray()))
        End Try

        Return Resultado
    End Function
    Function EnviarCopiaAGarmevia(ByVal CurrentDocument As String) As Boolean
        ' There is no Try here, so COM errors reach the caller. The second argument is True,
        ' unlike the other calls, and the eighth argument is omitted.
        Return CBool(clsGarmeVia.ProcesarArchivoGarmeVia(CurrentDocument, True, False, False, False, "", "", , 1))
    End Function

    ''' <summary>
    ''' Applies the same split as DesglosarIdExpedientenombre to the file name of a full path, and
    ''' always returns True.
    ''' </summary>
    Function ObtenerIdExpNombyval(ByVal strRutaCompleta As String, ByRef strIdExp As String, ByRef srtrNom As String) As Boolean
        Dim bytPos As Integer
        Dim strNomArchivo As String = System.IO.Path.GetFileName(strRutaCompleta)
        bytPos = InStr(1, strNomArchivo, "(")
        ' A "(" at position 1 would leave an empty id, so that case, like no "(", takes the whole
        ' file name as the id.
        If bytPos > 1 Then
            strIdExp = Mid$(strNomArchivo, 1, bytPos - 1)
            strIdExp = Mid$(strNomArchivo, 1, bytPos - 1)
            srtrNom = Mid$(strNomArchivo, bytPos + 1, Len(strNomArchivo) - bytPos - 1)
        Else
            strIdExp = strNomArchivo
            srtrNom = ""
        End If


        Return True


    End Function
    ''' <summary>
    ''' Always returns True; the results come back only through the ByRef parameters.
    ''' </summary>
    Function DesglosarIdExpedientenombre(ByVal StrNomCompleto As String, ByRef strIdExp As String, ByRef srtrNom As String) As Boolean
        Dim bytPos As Integer
        bytPos = InStr(1, StrNomCompleto, "(")
        If bytPos > 1 Then
            strIdExp = Mid$(StrNomCompleto, 1, bytPos - 1)
            ' The length Len - pos - 1 drops the last character on the assumption that it is ")".
            ' For "A123(Lopez)", pos is 5, the id is "A123" and the name is "Lopez".
            srtrNom = Mid$(StrNomCompleto, bytPos + 1, Len(StrNomCompleto) - bytPos - 1)

        Else
            strIdExp = StrNomCompleto
            srtrNom = ""
        End If

        Return True

    End Function
    Function EliminarCaras(ByVal CurrentDocument As String) As Boolean
        ' There is no error handling here; COM failures propagate to the caller.
        Return CBool(clsGarmeVia.EliminarCarasBlancoTIF(CurrentDocument))
    End Function
    Function DigitalizarconGarmeVia(ByVal IdEdxpedie As String) As Boolean

        Dim Resultado As Boolean = False
        Try

            Resultado = CBool(clsGarmeVia.ProcesarImagenEscanerGarmeVia(2, True, IdEdxpedie, , , 1))

        Catch ex As Exception
            ' The message box takes its caption from Application.Current.MainWindow, so a main
            ' window must exist when this runs.
            MessageBox.Show(ex.Message.ToString(), Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Return Resultado
    End Function

End Module
