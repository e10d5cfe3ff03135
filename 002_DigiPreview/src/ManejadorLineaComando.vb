' Reads the process arguments and, depending on how many there are, makes the main window's viewer
' visible and loads the given file. When an ID is supplied, it is stored in
' SolicitarNombreHelper.IdExpediente before the load. Any exception is shown in a message box.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports ConectorEscaneo

Public Class ManejadorLineaComando
    Public Sub Ejecutar(main As MainWindow)
        Try
            Dim CommandLine() As String
            CommandLine = Environment.GetCommandLineArgs() 'obtiene los comandos en un arreglo

            ' Index 0 holds the executable path, so a length of 1 means no arguments were passed.
            If CommandLine.Length = 1 Then
                Return
            End If

            ' With one argument, the raw Command() text with quotes removed is the file path; a
            ' length of 3 matches no branch and loads nothing.
            If CommandLine.Length = 2 Then
                main.WindowsFormsHostVisor.Visibility = Windows.Visibility.Visible
                main.CargarDocumento(Command().Replace("""", ""), True, False)
            ElseIf CommandLine.Length = 4 Then 'en este caso hay archivo y ID 
                ' The argument at index 2 is skipped; the ID is taken from index 3.
                Dim srcFile = CommandLine(1).Replace("""", "")
                SolicitarNombreHelper.IdExpediente = CommandLine(3)
                main.WindowsFormsHostVisor.Visibility = Windows.Visibility.Visible
                main.CargarDocumento(srcFile, True, False)
            End If

            If CommandLine.Length > 4 Then 'en este caso hay archivo y ID 
                Dim srcFile = CommandLine(1).Replace("""", "")
                SolicitarNombreHelper.IdExpediente = CommandLine(3)
                ' Rejoins an ID that was split at spaces, e.g. indices 3 and 4 holding "12" and
                ' "34" give "12 34".
                For i = 4 To CommandLine.Length - 1
                    SolicitarNombreHelper.IdExpediente = SolicitarNombreHelper.IdExpediente & " " + CommandLine(i)
                Next

                main.WindowsFormsHostVisor.Visibility = Windows.Visibility.Visible
                main.CargarDocumento(srcFile, True, False)
            End If

        Catch ex As Exception
            Windows.MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
