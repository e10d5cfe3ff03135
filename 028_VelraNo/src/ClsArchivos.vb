' Gives the rest of the application simple file helpers: existence checks, a temp file path, shell
' move and copy through ClsFileOP, rename, opening a document, a file-picking dialog, and reading
' or writing a file's attributes and times. The methods keep no state between calls, and each one
' works on the paths it is given. SetFileInfo takes the same InfoArchivo shape that GetFileInfo
' returns, so a snapshot taken from one path can be written back later. The methods with a Try
' turn errors into False, and either show the message or hand it back to the caller.
Imports System.Windows.Forms

Public Class ClsArchivos

    ''' <summary>
    ''' Plain snapshot of one file's metadata; SetFileInfo writes back every field except
    ''' SizeInBytes.
    ''' </summary>
    Public Class InfoArchivo

        Public Property FullName As String
        Public Property IsReadOnly As Boolean
        Public Property IsHidden As Boolean
        Public Property CreationTime As Date
        Public Property LastAccessTime As Date
        Public Property LastWriteTime As Date
        Public Property SizeInBytes As Long

    End Class

    Public Function Existe(ByVal strPath As String) As Boolean

        Return System.IO.File.Exists(strPath)

    End Function

    ''' <summary>
    ''' GetTempFileName creates a zero-byte file with a unique name in the user temp folder, so the
    ''' returned path already exists.
    ''' </summary>
    Public Function GenerarRutaTemp(Optional ByVal strCarpeta As String = Nothing) As String

        Return System.IO.Path.GetTempFileName()


    End Function

    ''' <summary>
    ''' Moves one file or folder through the shell, using a fresh ClsFileOP. A blank path makes
    ''' AddFiles throw ArgumentException; that and any other exception is shown in a message box and
    ''' turned into False. With bConfirmarOperation False the shell runs without confirmation
    ''' prompts.
    ''' </summary>
    Public Function MoverArchivo(ByVal strPathOrigen As String, ByVal strPathDestino As String, _
                                 Optional ByVal bConfirmarOperacion As Boolean = True) As Boolean


        Try


            Dim fileOP As New ClsFileOP

            fileOP.ClearFiles()

            fileOP.AddFiles(strPathOrigen, strPathDestino)
            fileOP.ConfirmOperation = bConfirmarOperacion

            ' True only when the shell call returns zero and reports nothing aborted.
            Return fileOP.MoveFiles()

        Catch ex As Exception

            MsgBox(ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Same flow as MoverArchivo, but copies and leaves the source in place.
    ''' </summary>
    Public Function CopiarArchivo(ByVal strPathOrigen As String, ByVal strPathDestino As String, _
                                  Optional ByVal bConfirmarOperacion As Boolean = True) As Boolean


        Try


            Dim fileOP As New ClsFileOP

            fileOP.ClearFiles()

            fileOP.AddFiles(strPathOrigen, strPathDestino)
            fileOP.ConfirmOperation = bConfirmarOperacion

            Return fileOP.CopyFiles()

        Catch ex As Exception

            MsgBox(ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' File.Move renames or moves the file, and it fails if newName already exists. Every error is
    ''' logged. The message then goes to a critical message box when mensajeError is Nothing, or
    ''' into mensajeError otherwise. A caller that wants the text instead of a dialog must pass a
    ''' non-Nothing variable, such as an empty string.
    ''' </summary>
    Public Function RenombrarArchivo(ByVal oldName As String, ByVal newName As String, Optional ByRef mensajeError As Object = Nothing) As Boolean

        Try


            System.IO.File.Move(oldName, newName)

            Return True

        Catch ex As Exception

            SimpleLog.Log(ex.Message)

            If IsNothing(mensajeError) Then

                MsgBox(ex.Message, MsgBoxStyle.Critical)

            Else

                mensajeError = ex.Message

            End If

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Process.Start on a document path launches the program associated with its extension. On
    ''' failure the message goes to a warning box when strMensajeError is Nothing. If the caller
    ''' passed any string, even an empty one, the message is written into it instead.
    ''' </summary>
    Public Function IniciarAplicacionDocumento(ByVal strRutaDoc As String, _
                                         Optional ByRef strMensajeError As String = Nothing) As Boolean

        Dim myProcess As New Process

        myProcess.StartInfo.FileName = strRutaDoc
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal

        Try

            myProcess.Start()

            Return True

        Catch ex As Exception

            If strMensajeError Is Nothing Then

                MsgBox(ex.Message, MsgBoxStyle.Exclamation)

            Else

                strMensajeError = ex.Message

            End If

            Return False

        Finally

            ' Dispose frees only this Process object; the program that was started keeps running.
            myProcess.Dispose()

        End Try

    End Function


    ''' <summary>
    ''' Returns the chosen path, or String.Empty when the dialog is cancelled. fileTypeFilter uses
    ''' the dialog's pipe-separated format, for example "Text|*.txt|All|*.*".
    ''' </summary>
    Public Function SeleccionarArchivo(ByVal strDirectorioInicial As String, _
                                       ByVal fileTypeFilter As String, _
                                       Optional ByVal strTitulo As String = "") As String

        Dim objDialog As New OpenFileDialog

        If Not String.IsNullOrEmpty(strTitulo) Then objDialog.Title = strTitulo

        objDialog.InitialDirectory = My.Application.Info.DirectoryPath
        objDialog.InitialDirectory = strDirectorioInicial
        objDialog.Filter = fileTypeFilter

        If objDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            Return objDialog.FileName

        Else

            Return String.Empty

        End If


    End Function

    ''' <summary>
    ''' A missing file is not caught here: it surfaces as FileNotFoundException when Length is read.
    ''' </summary>
    Public Function GetFileInfo(ByVal filepath As String) As InfoArchivo

        Dim retorno As New InfoArchivo

        Dim i As New System.IO.FileInfo(filepath)

        retorno.FullName = i.FullName
        retorno.IsReadOnly = i.IsReadOnly
        ' Masks the Hidden bit out of the attribute set; for Hidden Or Archive, the And leaves
        ' Hidden and the test gives True.
        retorno.IsHidden = ((i.Attributes And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden)
        retorno.CreationTime = i.CreationTime
        retorno.LastAccessTime = i.LastAccessTime
        retorno.LastWriteTime = i.LastWriteTime
        retorno.SizeInBytes = i.Length

        Return retorno

    End Function

    ''' <summary>
    ''' Writes the hidden flag, the three timestamps and the read-only flag from fInfo onto the file
    ''' at fInfo.FullName. Exceptions from a missing or locked file pass to the caller; when none
    ''' occurs, the result is True.
    ''' </summary>
    Public Function SetFileInfo(ByVal fInfo As InfoArchivo) As Boolean

        Dim i As New System.IO.FileInfo(fInfo.FullName)

        ' Read-only is dropped first so the attribute and time writes below can reach the file; it
        ' is restored from fInfo as the last step.
        i.IsReadOnly = False

        If fInfo.IsHidden Then

            i.Attributes = i.Attributes Or IO.FileAttributes.Hidden

        Else

            ' Clears only the Hidden bit and keeps every other attribute.
            i.Attributes = i.Attributes And Not IO.FileAttributes.Hidden

        End If


        i.CreationTime = fInfo.CreationTime
        i.LastAccessTime = fInfo.LastAccessTime
        i.LastWriteTime = fInfo.LastWriteTime

        i.IsReadOnly = fInfo.IsReadOnly


        Return True

    End Function

End Class
