' Wraps Windows printer handling so a document can be printed on a printer the user picks, even
' through programs that only print to the system default printer. ObtenerImpresoraDefecto reads
' the default through WMI and keeps the printer collection in a field, which the Asignar methods
' reuse to change the default. The Imprimir methods pick between two routes: GdPicture's GdViewer
' prints images directly, and the shell "Print" verb hands other files to their associated
' programs, which print to whatever printer is then the default. Most routes record the default
' first, temporarily make the chosen printer the default, and some restore the old default
' afterwards. Errors are caught and shown in a message box titled after the main window, and the
' method returns False.
Imports System.IO
Imports System.Management
Imports System.Windows
Imports GdPicture9

''' <summary>
''' https://www.codeproject.com/Articles/23541/Use-plain-text-files-to-set-the-default-printer
''' https://docs.microsoft.com/en-us/answers/questions/37756/how-to-set-default-printer-in-c-wpf.html
''' </summary>
Public Class ntnPrinterHelper

#Region "Private Fields"

    ''' <summary>
    ''' Searcher and printer snapshot shared by the methods below; results is filled by the first
    ''' query and then reused by the Asignar methods for the life of the instance.
    ''' </summary>
    Private search As ManagementObjectSearcher
    Private results As ManagementObjectCollection
    ''' <summary>
    ''' Two-slot array that is never assigned here, so args(0) is Nothing when it is passed as the
    ''' argument list to SetDefaultPrinter.
    ''' </summary>
    Private args(1) As Object

#End Region

#Region "Constructors"

    Public Sub New()

    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Name of the printer to restore as default; set by ObtenerImpresoraDefecto or from GdViewer's
    ''' active printer.
    ''' </summary>
    Public Property ImpresoraDefecto As String
    ''' <summary>
    ''' Printer name the user picked, set from the print queue's FullName or from GdViewer's active
    ''' printer.
    ''' </summary>
    Public Property ImpresoraSeleccionada As String

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Obtener impresora por defecto
    ''' </summary>
    Public Function ObtenerImpresoraDefecto() As Boolean
        Dim blnValue As Boolean = False
        Try
            search = New ManagementObjectSearcher("select * from win32_printer")
            results = search.Get
            'check each printer for the default name
            For Each printer As ManagementBaseObject In results
                ' Every printer is visited, so if more than one reports Default the last one wins;
                ' if none does, ImpresoraDefecto keeps its previous value and the method still
                ' returns True.
                If (CBool(printer("Default"))) Then
                    ImpresoraDefecto = CStr(printer("Name"))
                End If
            Next printer
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        Return blnValue
    End Function

    ''' <summary>
    ''' Asignar impresora por defecto
    ''' </summary>
    Public Function AsignarImpresoraDefecto() As Boolean
        Dim blnValue As Boolean = False
        Try
            ' A missing name only produces a warning; the loop still runs and simply matches no
            ' printer.
            If String.IsNullOrEmpty(ImpresoraDefecto) Then
                MessageBox.Show("No ha obtenido la impresora por defecto, previamente", Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
            End If
            If IsNothing(results) Then
                search = New ManagementObjectSearcher("select * from win32_printer")
                results = search.Get
            End If
            'check each printer for the default name
            For Each printer As ManagementObject In results
                ' The printer's Name is compared to the stored name as an Object, with VB's
                ' late-bound string comparison.
                If (printer("Name") = ImpresoraDefecto) Then
                    'set the current printer as default
                    printer.InvokeMethod("SetDefaultPrinter", args(0))
                End If
            Next printer
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        Return blnValue
    End Function

    ''' <summary>
    ''' Asignar impresora seleccionada como por defecto
    ''' </summary>
    Public Function AsignarImpresoraSeleccionadaComoDefecto() As Boolean
        Dim blnValue As Boolean = False
        Try
            ' As in AsignarImpresoraDefecto, the empty-name warning does not stop the method.
            If String.IsNullOrEmpty(ImpresoraSeleccionada) Then
                MessageBox.Show("No ha indicado la impresora por seleccionada, previamente", Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
            End If
            If IsNothing(results) Then
                search = New ManagementObjectSearcher("select * from win32_printer")
                results = search.Get
            End If
            'check each printer for the selected name
            For Each printer As ManagementObject In results
                If (printer("Name") = ImpresoraSeleccionada) Then
                    'set the current printer as default
                    printer.InvokeMethod("SetDefaultPrinter", args(0))
                End If
            Next printer
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        Return blnValue
    End Function

    ''' <summary>
    ''' Seleccionar impresora
    ''' </summary>
    Public Function SeleccionarImpresora() As Boolean
        Dim blnValue As Boolean = False
        Try
            Dim pd As New Controls.PrintDialog
            pd.UserPageRangeEnabled = False

            ' ShowDialog returns a Nullable Boolean; cancelling gives False, so no printer is
            ' stored and the caller stops.
            If (pd.ShowDialog().Value = False) Then
                Return False
            End If
            Dim q As Printing.PrintQueue = pd.PrintQueue

            ImpresoraSeleccionada = q.FullName

            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        Return blnValue
    End Function

    ''' <summary>
    ''' Impresión de documento unknow
    ''' </summary>
    Public Function ImprimirDocumnetUnknow(strRuta As String) As Boolean
        Dim blnValue As Boolean
        Dim blnIgualdImpresora As Boolean = False
        Try

            ' The order matters. The current default is saved first so it can be restored, then
            ' the user picks a printer. The default is switched only when the two names differ.
            blnValue = ObtenerImpresoraDefecto()
            If blnValue = False Then Return blnValue
            blnValue = SeleccionarImpresora()
            If blnValue = False Then Return blnValue

            If ImpresoraDefecto <> ImpresoraSeleccionada Then
                Try
                    blnValue = AsignarImpresoraSeleccionadaComoDefecto()
                    If blnValue = False Then Return blnValue
                Catch ex As Exception
                    ' If switching fails by throwing, the file is still printed and the flag stops
                    ' any later restore.
                    blnIgualdImpresora = True
                End Try
            Else
                blnIgualdImpresora = True
            End If

            ' The shell "Print" verb opens the file's associated program without a visible window,
            ' and that program prints to the current system default.
            Dim startInfo As New ProcessStartInfo
            startInfo.UseShellExecute = True
            startInfo.CreateNoWindow = True
            startInfo.Verb = "Print"
            startInfo.FileName = strRuta

            ' Process.Start is not awaited, so the restore below runs as soon as the program has
            ' been launched.
            Process.Start(startInfo)
            Try
                ' The old default is restored only when it was changed above, and a failure here
                ' is ignored so the print still counts as done.
                If Not blnIgualdImpresora Then
                    AsignarImpresoraDefecto()
                End If
            Catch ex As Exception

            End Try
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        Return blnValue
    End Function

    ''' <summary>
    ''' Impresión de documento tipo image con libreria gdpicture
    ''' </summary>
    Public Function ImprimirDocumentoGdPicture(infoFile As FileInfo) As Boolean
        Dim blnValue As Boolean = False
        Dim viewer As GdViewer = New GdViewer()
        Try
            ' The printer GdViewer reports before the dialog is treated as the default to restore.
            ImpresoraDefecto = viewer.PrintGetActivePrinter()
            viewer.DisplayFromFile(infoFile.FullName)
            viewer.PrintSetDocumentName("GarmeVia: " & infoFile.Name)
            viewer.PrintSetShowPrintingProgress(False)
            ' PrintDialog's result is not checked, so the stored selection and the restore happen
            ' whether or not the user printed.
            viewer.PrintDialog()
            ImpresoraSeleccionada = viewer.PrintGetActivePrinter()
            AsignarImpresoraDefecto()
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        ' The viewer is closed and cleared on both the success and the error path.
        viewer.CloseDocument()
        viewer.Clear()
        Return blnValue
    End Function

    ''' <summary>
    ''' Impresión de lista de documento tipo image con libreria gdpicture
    ''' </summary>
    Public Function ImprimirListaDocumentoGdPicture(listinfoFile As IList) As Boolean
        Dim blnValue As Boolean = False
        Dim viewer As GdViewer = New GdViewer()
        Try
            ImpresoraDefecto = viewer.PrintGetActivePrinter()
            viewer.PrintSetShowPrintingProgress(False)
            Dim i As Integer = 1
            ' Each item must be a FilesFolderListViewItem, otherwise the cast throws and is
            ' reported through the catch. For three files, the first shows the dialog and the
            ' second and third use Print() with the settings chosen there.
            For Each objFilesFolder As FilesFolderListViewItem In listinfoFile
                viewer.DisplayFromFile(objFilesFolder.FileInfoDoc.FullName)
                viewer.PrintSetDocumentName("GarmeVia: " & objFilesFolder.FileInfoDoc.Name)
                If i = 1 Then
                    If Not viewer.PrintDialog() Then
                        ' Cancelling the first dialog leaves the Try with blnValue False and no
                        ' message, so the default is not restored and no file is printed.
                        Exit Try
                    End If
                Else
                    viewer.Print()
                End If
                i += 1
            Next
            ' With an empty list no dialog is shown, the restore still runs and the method returns
            ' True.
            AsignarImpresoraDefecto()
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        viewer.CloseDocument()
        viewer.Clear()
        Return blnValue
    End Function

    ''' <summary>
    ''' Impresión de lista de documentos unknow
    ''' </summary>
    Public Function ImprimirListaDocumnetUnknow(listinfoFile As IList) As Boolean
        Dim blnValue As Boolean
        Dim blnIgualdImpresora As Boolean = False
        Try

            blnValue = ObtenerImpresoraDefecto()
            If blnValue = False Then Return blnValue
            blnValue = SeleccionarImpresora()
            If blnValue = False Then Return blnValue

            ' Same switch as ImprimirDocumnetUnknow, but the old default is not restored after the
            ' files are sent.
            If ImpresoraDefecto <> ImpresoraSeleccionada Then
                Try
                    blnValue = AsignarImpresoraSeleccionadaComoDefecto()
                    If blnValue = False Then Return blnValue
                Catch ex As Exception
                    blnIgualdImpresora = True
                End Try
            Else
                blnIgualdImpresora = True
            End If

            Dim i As Integer = 1
            ' Each file gets its own shell print launch; the launches are not awaited and follow
            ' one another immediately.
            For Each objFilesFolder As FilesFolderListViewItem In listinfoFile
                Dim startInfo As New ProcessStartInfo
                startInfo.UseShellExecute = True
                startInfo.CreateNoWindow = True
                startInfo.Verb = "Print"
                startInfo.FileName = objFilesFolder.FileInfoDoc.FullName

                Process.Start(startInfo)
                i += 1
            Next
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        Return blnValue
    End Function

    ''' <summary>
    ''' Imprimir lista de documentos mezclados - gdpicture - unknow
    ''' </summary>
    Public Function ImprimirListaDocumentosMezclados(listinfoFile As IList) As Boolean
        Dim blnValue As Boolean = False
        Dim viewer As GdViewer = New GdViewer()
        Try
            ' Its result is ignored, so a failed WMI query leaves ImpresoraDefecto at its previous
            ' value and printing continues.
            ObtenerImpresoraDefecto()
            viewer.PrintSetShowPrintingProgress(True)
            Dim i As Integer = 1
            For Each objFilesFolder As FilesFolderListViewItem In listinfoFile
                ' First pass: files for which EsDocumentoDesconocido returns False go through
                ' GdViewer, and only the first of them shows the dialog. For the list img, doc,
                ' img, the first image gets the dialog and the second uses Print().
                If Not EsDocumentoDesconocido(objFilesFolder.FileInfoDoc.Extension) Then
                    'es diferente a desconocido -> gdpicture
                    viewer.DisplayFromFile(objFilesFolder.FileInfoDoc.FullName)
                    viewer.PrintSetDocumentName("GarmeVia: " & objFilesFolder.FileInfoDoc.Name)
                    If i = 1 Then
                        If Not viewer.PrintDialog() Then
                            ' Cancelling the first dialog skips both the default switch and the
                            ' shell pass, and the method returns False.
                            Exit Try
                        End If
                    Else
                        viewer.Print()
                    End If
                    i += 1
                End If
            Next
            ' The printer chosen in GdViewer becomes the target for the shell pass. If no file
            ' went through GdViewer, no dialog was shown and this is simply the viewer's current
            ' active printer.
            ImpresoraSeleccionada = viewer.PrintGetActivePrinter()

            ' The default is switched only when it differs from the choice, and it is not restored
            ' afterwards. A thrown error here is swallowed, and the shell pass then prints to the
            ' old default.
            If ImpresoraDefecto <> ImpresoraSeleccionada Then
                Try
                    blnValue = AsignarImpresoraSeleccionadaComoDefecto()
                    If blnValue = False Then Return blnValue
                Catch ex As Exception
                End Try
            End If

            ' Second pass over the same list: the remaining files go through the shell "Print"
            ' verb, which prints to the default set just above.
            For Each objFilesFolder As FilesFolderListViewItem In listinfoFile
                If EsDocumentoDesconocido(objFilesFolder.FileInfoDoc.Extension) Then
                    'es desconocido -> impresion por el shell
                    Dim startInfo As New ProcessStartInfo
                    startInfo.UseShellExecute = True
                    startInfo.CreateNoWindow = True
                    startInfo.Verb = "Print"
                    startInfo.FileName = objFilesFolder.FileInfoDoc.FullName
                    Process.Start(startInfo)
                    i += 1
                End If
            Next
            blnValue = True
        Catch ex As Exception
            blnValue = False
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
        End Try
        viewer.CloseDocument()
        viewer.Clear()
        Return blnValue
    End Function

#End Region

End Class
