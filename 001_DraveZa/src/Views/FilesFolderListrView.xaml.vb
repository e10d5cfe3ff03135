' Code-behind for a WPF list of files and folders, named lv, that switches its layout, sorts and
' filters its items, and opens or prints the selected ones. Layout changes from menu items and
' radio buttons all go through ChangeView, which maps a view name to a resource on lv. Sorting and
' name filtering both act on the default collection view of lv.ItemsSource, so they combine on the
' same view. Filtering is done by DocumentosPorNOmbre, whose FilterItem method becomes the view's
' Filter predicate. Each handler catches its own exceptions and shows the message in a box titled
' with the main window's title.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Data
Imports System.ComponentModel
Namespace Views
Public Class FilesFolderListrView
    ''' <summary>
    ''' Holds the most recent name filter; the view's Filter predicate is bound to this instance's
    ''' FilterItem.
    ''' </summary>
    Private filterer As DocumentosPorNOmbre

    Private Sub SwitchViewMenu(ByVal sender As Object, ByVal args As RoutedEventArgs)
        Dim NuevaVista As MenuItem
        ' Implicit late conversion from Object; a sender that is not a MenuItem fails here,
        ' outside the Try.
        NuevaVista = sender
        Try
            ' The header text is passed as is, so a Spanish menu caption such as "Vista iconos"
            ' reaches the Spanish branch of ChangeView.
            ChangeView(NuevaVista.Header.ToString())

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Each click clears any earlier sort, so only one ascending key is active at a time. The
    ''' switch reads the header's Tag, which its style sets. A Tag that matches no case leaves the list unsorted.
    ''' </summary>
    Private Sub OnClick(sender As Object, ByVal args As RoutedEventArgs)
        ' A sender that is not a header gives Nothing, and reading its Tag then throws into the
        ' Catch below.
        Dim btnHeader As GridViewColumnHeader = TryCast(sender, GridViewColumnHeader)
        Try
            ' Sorting the default view reorders what lv shows without touching the underlying
            ' collection, and a name filter set on the same view stays active.
            Dim view As ICollectionView = CollectionViewSource.GetDefaultView(lv.ItemsSource)

            view.SortDescriptions.Clear()
            Select Case btnHeader.Tag.ToString
                Case "Type"
                    view.SortDescriptions.Add(New SortDescription("Type", ListSortDirection.Ascending))
                Case "ColumnName"
                    view.SortDescriptions.Add(New SortDescription("FileInfoDoc.Name", ListSortDirection.Ascending))
                Case "CreationTime"
                    view.SortDescriptions.Add(New SortDescription("FileInfoDoc.LastAccessTime", ListSortDirection.Ascending))
                Case "LastWriter"
                    view.SortDescriptions.Add(New SortDescription("FileInfoDoc.LastWriteTime", ListSortDirection.Ascending))
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub


    Private Sub ChangeView(ByVal str As String)
        ' Each layout accepts both an English key and a Spanish caption; a string matching none
        ' leaves lv.View unchanged.
        If str = "GridView" OrElse str = "Vista rejilla" Then
            lv.View = TryCast(lv.FindResource("gridView"), ViewBase)
        ElseIf str = "IconView" OrElse str = "Vista iconos" Then
            lv.View = TryCast(lv.FindResource("iconView"), ViewBase)
        ElseIf str = "TileDetailView" OrElse str = "Vista iconos detallados" Then
            lv.View = TryCast(lv.FindResource("TileDetailView"), ViewBase)
        ElseIf str = "ImageDetailView" OrElse str = "Vista imagen detallada" Then
            lv.View = TryCast(lv.FindResource("ImageDetailView"), ViewBase)
        End If
    End Sub

    Private Sub SwichtGridView_Checked(sender As Object, e As RoutedEventArgs)
        ' A Checked event raised before lv is assigned would otherwise throw here.
        If lv IsNot Nothing Then
            ChangeView("GridView")
        End If
    End Sub

    Private Sub SwichtIconView_Checked(sender As Object, e As RoutedEventArgs)
        Try
            If lv IsNot Nothing Then

                ' One handler serves several radio buttons by switching on the sender's Name; an
                ' unlisted name does nothing.
                Select Case TryCast(sender, RadioButton).Name
                    Case "SwichtTileView"
                        ChangeView("TileDetailView")
                    Case "SwichtIconView"
                        ChangeView("IconView")
                    Case "SwichtGridView"
                        ChangeView("GridView")
                    Case "SwichtImageDetailView"
                        ChangeView("ImageDetailView")
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Private Sub OpenFiles_Click(sender As Object, e As RoutedEventArgs)
        Try
            ' Nothing is opened unless at least one item is selected.
            If IsNothing(lv) OrElse lv.SelectedItems.Count < 1 Then
                MessageBox.Show("Seleccione uno o varias documentos", "No ha seleccionado ningún documento", MessageBoxButton.OK, MessageBoxImage.Information)
                Return
            End If
            ' The loop sits inside the Try, so a failure on one file stops the files after it from
            ' being opened.
            For Each fichero As FilesFolderListViewItem In lv.SelectedItems
                System.Diagnostics.Process.Start(fichero.Uri)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try


    End Sub

    Private Sub PrintFiles_Click(sender As Object, e As RoutedEventArgs)
        Try
            If IsNothing(lv) OrElse lv.SelectedItems.Count < 1 Then
                MessageBox.Show("Seleccione uno o varios documentos", "No ha seleccionado ningún documento", MessageBoxButton.OK, MessageBoxImage.Information)
                Return
            End If
            ' Starts true and becomes false once any selected extension is in the list below.
            Dim booleanUnknowDocument As Boolean = True
                ' Starts true and becomes false once any selected extension is outside the list.
                Dim booleanIsImage As Boolean = True
                Dim ii As Integer = 1
                For Each fichero As FilesFolderListViewItem In lv.SelectedItems
                    ' Upper-casing makes the match case-insensitive, so ".Pdf" counts as ".PDF".
                    Select Case fichero.FileInfoDoc.Extension.ToUpper
                        Case ".PDF"
                            booleanUnknowDocument = False
                        Case ".PDFA"
                            booleanUnknowDocument = False
                        Case ".JPG"
                            booleanUnknowDocument = False

                        Case ".TIF"
                            booleanUnknowDocument = False
                        Case ".BMP"
                            booleanUnknowDocument = False
                        Case ".TIFF"
                            booleanUnknowDocument = False

                        Case ".JPEG"
                            booleanUnknowDocument = False
                        Case ".GIF"
                            booleanUnknowDocument = False
                        Case ".PNG"
                            booleanUnknowDocument = False
                        Case ".ICO"
                            booleanUnknowDocument = False

                        Case ".WMF"
                            booleanUnknowDocument = False
                        Case ".JP2"
                            booleanUnknowDocument = False
                        Case ".JBIG2"
                            booleanUnknowDocument = False
                        Case ".WBMP"
                            booleanUnknowDocument = False
                        Case Else
                            booleanIsImage = False
                    End Select
                    ii += 1
                    ' Once both flags are false the selection is known to be mixed, and further
                    ' items cannot change the outcome. For example, with ".PDF" then ".DOCX", the
                    ' loop stops after the second item.
                    If Not booleanIsImage AndAlso Not booleanUnknowDocument Then
                        Exit For
                    End If

                Next

                Dim PrinterHelperImages As New ntnPrinterHelper

                ' This branch is taken when the selection has at least one listed and at least one
                ' unlisted extension.
                If Not booleanIsImage AndAlso Not booleanUnknowDocument Then

                    PrinterHelperImages.ImprimirListaDocumentosMezclados(lv.SelectedItems)

                ElseIf booleanUnknowDocument Then


                    PrinterHelperImages.ImprimirListaDocumnetUnknow(lv.SelectedItems)
                    PrinterHelperImages.AsignarImpresoraDefecto()

                Else
                    PrinterHelperImages.ImprimirListaDocumentoGdPicture(lv.SelectedItems)


                End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try


    End Sub

    Private Sub ButtonImage_Click(sender As Object, e As RoutedEventArgs)
        Try
            ' The clicked button's Tag is expected to hold the string passed on, so a button
            ' without a Tag throws into the Catch.
            Dim ImageUrl As Button = TryCast(sender, Button)
            glMainViewModel.LoadFileBackGround(ImageUrl.Tag.ToString)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub

    Private Sub FilterFiles_Click(sender As Object, e As RoutedEventArgs)
        Try
            ' Empty text returns at once, so any filter already applied stays in force.
            If String.IsNullOrEmpty(TextBoxFiltroNombre.Text) Then
                Return
            End If
            ' Late conversion: if the default view is not a ListCollectionView, the assignment
            ' throws and is reported by the Catch.
            Dim cv As ListCollectionView = CollectionViewSource.GetDefaultView(lv.ItemsSource)
            If cv IsNot Nothing Then
                filterer = New DocumentosPorNOmbre(TextBoxFiltroNombre.Text.ToString())
                ' Assigning Filter replaces any earlier predicate rather than combining with it,
                ' and the view refreshes to show only the matching items.
                cv.Filter = New Predicate(Of Object)(AddressOf filterer.FilterItem)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub

    Private Sub DeleteFilterFiles_Click(sender As Object, e As RoutedEventArgs)
        Try
            Dim cv As ListCollectionView = CollectionViewSource.GetDefaultView(lv.ItemsSource)
            If cv IsNot Nothing Then
                ' Only the filter is removed, so a sort chosen from a column header stays in
                ' place.
                cv.Filter = Nothing
            End If
            TextBoxFiltroNombre.Text = String.Empty
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub

End Class


#Region "Filter Items"

''' <summary>
''' Name filter for the file list. It keeps the search text, and FilterItem decides per item whether
''' the default view shows it.
''' </summary>
Public Class DocumentosPorNOmbre
    Public Property NomFiltro As String
    Public Sub New(ByVal TxtFiltro As String)
        Me.NomFiltro = TxtFiltro
    End Sub
    ''' <summary>
    '''This required public method checks items for inclusion in the result
    ''' </summary>
    Public Function FilterItem(ByVal item As Object) As Boolean
        ' Late-bound access to FileInfoDoc.Name with a case-insensitive substring test. For
        ' example, filter "inf" keeps "Informe.pdf" because "INFORME.PDF" contains "INF". A
        ' Nothing item is excluded, and an item lacking that member fails at run time.
        If item IsNot Nothing AndAlso (item.FileInfoDoc.Name.ToString.ToUpper.Contains(NomFiltro.ToUpper)) Then
            Return True
        Else
            Return False
        End If
    End Function 'FilterItem
End Class
#End Region
End Namespace
