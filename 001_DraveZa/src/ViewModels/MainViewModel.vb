' Backs the main document-browsing window as a Caliburn.Micro screen. It loads a folder, a single
' file, or a mix of folders and files from the command line into a list bound through
' dataItemsSource, then lets the view step through that list and pick page transitions. Startup
' loading in Loaded runs synchronously on the UI thread. Later folder and file loads go through
' two lazily built BackgroundWorkers, whose completion handlers read back what the starting method
' stored in shared fields (ListFilesFolderObject, ListPagesObject, plistUno, DirectoryLoaded),
' then rebuild the list and the transition selectors. Transition choices and the last folder are
' written to GeneralOptions.
Imports Caliburn.Micro
Imports PixelLab.Wpf.Transitions
Imports System.ComponentModel
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports Lorvivex.GarmeVia.Localization
Imports System.Windows.Input

Namespace ViewModels
    ''' <summary>
    ''' Many members here are Object and are used late bound (Count, InsertRange, Clear, uri,
    ''' DirectorioName), so a wrong type shows up only at run time as an exception, which most
    ''' public methods catch and show in a message box.
    ''' </summary>
    Public Class MainViewModel
        Inherits Screen
        ' ==============================
        Private _ListOfInfoDirectory As List(Of DirectoryInfo)
        ''' <summary>
        ''' Holds the folders given on the command line, or Nothing when none were given.
        ''' LoadedWithList and LoadFolderInicio branch on whether it is Nothing.
        ''' </summary>
        Private _ListOfDirectoryPath As List(Of String)
        '=====================================================
        Private _ListOfInfoFile As List(Of FileInfo)
        ''' <summary>
        ''' Holds the files given on the command line, or Nothing when none were given.
        ''' LoadedWithList counts it together with the folder list.
        ''' </summary>
        Private _ListOfFilePath As List(Of String)
        ' ==============================
        Public Sub New()
            ' The title comes from the localized resources, so it follows the UI language active
            ' when the view model is built.
            Title = HKLocalizeResources.GetString(HKResourceKeys.Titulo)
            Dim registrar = New RegisterGdPicture
            registrar.RegistrarControles()
            ' Stores this instance in a shared module field so code outside the view model can
            ' reach it; creating a second MainViewModel would replace the reference.
            ModMainViewCommandHelper.glMainViewModel = Me
        End Sub


        Private _LabelTranstionContent As String
        ''' <summary>
        ''' Text shown for the chosen one-way transition. transitions_SelectionChanged only updates
        ''' it once it is non-Nothing, which the one-way branch of Loaded sets up.
        ''' </summary>
        Public Property LabelTranstionContent As String
            Get
                Return _LabelTranstionContent
            End Get

            Set(ByVal newval As String)
                _LabelTranstionContent = newval
                NotifyOfPropertyChange(Function() LabelTranstionContent)
            End Set
        End Property

        ' Declare backing field 

        Private _title As String

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = value
                NotifyOfPropertyChange(Function() Title)
            End Set
        End Property

        ' Declare backing field 
        Private _ProgressText As String

        ''' <summary>
        ''' Progress line fed by both workers' ProgressChanged handlers, for example "45 %
        ''' proccess", and set back to an empty string when a load completes.
        ''' </summary>
        Public Property ProgressText As String
            Get
                Return _ProgressText
            End Get
            Set(ByVal value As String)
                _ProgressText = value
                NotifyOfPropertyChange(Function() ProgressText)
            End Set
        End Property

        Private _dataItemsSource As Object
        ''' <summary>
        ''' The list the view binds to. After ActaulizarListasInterfaceThread it is the same object
        ''' as ListFilesObject, and navigation reads its Count late bound.
        ''' </summary>
        Public Property dataItemsSource As Object
            Get
                Return _dataItemsSource
            End Get

            Set(ByVal value As Object)
                _dataItemsSource = value
                ' Notifier
                NotifyOfPropertyChange(Function() dataItemsSource)
            End Set
        End Property

        Private _DataSelectedItem As Object
        Public Property DataSelectedItem As Object
            Get
                Return _DataSelectedItem
            End Get

            Set(ByVal value As Object)
                _DataSelectedItem = value
                ' Notifier
                NotifyOfPropertyChange(Function() DataSelectedItem)
            End Set
        End Property

        Private _DataSelectedIndex As Integer
        ''' <summary>
        ''' Index of the shown item. MoveNextDoc and MoveBackDoc keep it within 0 to Count - 1, and
        ''' every list refresh resets it to 0.
        ''' </summary>
        Public Property DataSelectedIndex As Integer
            Get
                Return _DataSelectedIndex
            End Get

            Set(ByVal value As Integer)
                _DataSelectedIndex = value
                ' Notifier
                NotifyOfPropertyChange(Function() DataSelectedIndex)
            End Set
        End Property
        Private _DataSelectedIndexCount As Integer
        ''' <summary>
        ''' Last valid index of the current list (Count - 1), set after each load; an empty list
        ''' gives -1.
        ''' </summary>
        Public Property DataSelectedIndexCount As Integer
            Get
                Return _DataSelectedIndexCount
            End Get

            Set(ByVal value As Integer)
                _DataSelectedIndexCount = value
                ' Notifier
                NotifyOfPropertyChange(Function() DataSelectedIndexCount)
            End Set
        End Property

        Private _TransitionSelectItem As Transition
        ''' <summary>
        ''' Current one-way transition. Loaded and transitions_SelectionChanged copy its TextSearch
        ''' text into LabelTranstionContent.
        ''' </summary>
        Public Property TransitionSelectItem As Transition
            Get
                Return _TransitionSelectItem
            End Get

            Set(ByVal value As Transition)
                _TransitionSelectItem = value
                ' Notifier
                NotifyOfPropertyChange(Function() TransitionSelectItem)
            End Set
        End Property

        Private _transitionsSelectedIndex As Integer
        ''' <summary>
        ''' Index of the one-way transition. -1 means none; transitions_SelectionChanged saves any
        ''' other value to GeneralOptions.OneWayTransition.
        ''' </summary>
        Public Property transitionsSelectedIndex As Integer
            Get
                Return _transitionsSelectedIndex
            End Get

            Set(ByVal value As Integer)
                _transitionsSelectedIndex = value
                ' Notifier
                NotifyOfPropertyChange(Function() transitionsSelectedIndex)
            End Set
        End Property

        Private _selectorsItems As IEnumerable(Of Object)
        ''' <summary>
        ''' Two-way transition pairs, rebuilt from the ForwardBackTransitions resource on every list
        ''' refresh.
        ''' </summary>
        Public Property selectorsItems As IEnumerable(Of Object)
            Get
                Return _selectorsItems
            End Get

            Set(ByVal value As IEnumerable(Of Object))
                _selectorsItems = value
                ' Notifier
                NotifyOfPropertyChange(Function() selectorsItems)
            End Set
        End Property

        Private _selectorsSelectedIndex As Integer
        ''' <summary>
        ''' Index into selectorsItems. -1 means no two-way pair is chosen, which OnModeChanged uses
        ''' to decide whether to restore or save the stored index.
        ''' </summary>
        Public Property selectorsSelectedIndex As Integer
            Get
                Return _selectorsSelectedIndex
            End Get

            Set(ByVal value As Integer)
                _selectorsSelectedIndex = value
                ' Notifier
                NotifyOfPropertyChange(Function() selectorsSelectedIndex)
            End Set
        End Property

        Private _twoWayIsSelected As Boolean
        Public Property twoWayIsSelected As Boolean
            Get
                Return _twoWayIsSelected
            End Get

            Set(ByVal value As Boolean)
                _twoWayIsSelected = value
                ' Notifier
                NotifyOfPropertyChange(Function() twoWayIsSelected)
            End Set
        End Property

        Private __ListaDataContext As Object
        Public Property ListaDataContext As Object
            Get
                Return __ListaDataContext
            End Get
            Set(ByVal value As Object)
                __ListaDataContext = value
                ' Notifier
                NotifyOfPropertyChange(Function() ListaDataContext)
            End Set
        End Property
        '#### Otras variables
        Private ListFilesObject As Object
        ''' <summary>
        ''' Folder loader whose FileList_data becomes the list after a folder load. LoadFolder
        ''' creates a new one per request, and the worker's DoWork and completion handler read this
        ''' field back.
        ''' </summary>
        Private ListFilesFolderObject As MainViewLoadFolderHelper
        ''' <summary>
        ''' File loader, used the same way by LoadFile, LoadFiles and LoadFileBackGround.
        ''' </summary>
        Private ListPagesObject As MainViewLoadFileHelper
        '##################
        Private _DirectoryLoaded As String
        ''' <summary>
        ''' Folder of the current list. It seeds both browse dialogs, is handed to the folder
        ''' loader, and is saved to GeneralOptions.LastFolderLoaded after each background load.
        ''' </summary>
        Public Property DirectoryLoaded As String
            Get
                Return _DirectoryLoaded
            End Get

            Set(ByVal value As String)
                _DirectoryLoaded = value
                ' Notifier
                NotifyOfPropertyChange(Function() DirectoryLoaded)
            End Set
        End Property
        ' Propiedades de Ui
        Private _EstaExpandido As Boolean = True
        Public Property EstaExpandido As Boolean
            Get
                Return _EstaExpandido
            End Get

            Set(ByVal value As Boolean)
                _EstaExpandido = value
                ' Notifier
                NotifyOfPropertyChange(Function() EstaExpandido)
            End Set
        End Property


        Private _BocataVisibility As Boolean = False
        ''' <summary>
        ''' Shows the waiting indicator. MostrarMensajeEsperando sets it, and both completion
        ''' handlers clear it whatever the outcome.
        ''' </summary>
        Public Property BocataVisibility As Boolean
            Get
                Return _BocataVisibility
            End Get

            Set(ByVal value As Boolean)
                _BocataVisibility = value
                ' Notifier
                NotifyOfPropertyChange(Function() BocataVisibility)
            End Set
        End Property

        ' Propiedades para el ROwSapam
        Private _ValorRowSpam As Integer = 1
        Public Property ValorRowSpam As Integer
            Get
                Return _ValorRowSpam
            End Get

            Set(ByVal value As Integer)
                _ValorRowSpam = value
                ' Notifier
                NotifyOfPropertyChange(Function() ValorRowSpam)
            End Set
        End Property

        ' Controles de lopad de carpetas...

        Private _backgroundWorker As BackgroundWorker
        Private _backgroundWorkerFile As BackgroundWorker

        ''' <summary>
        ''' Built on first use so its DoWork, ProgressChanged and RunWorkerCompleted handlers are
        ''' attached once. Progress reporting is on and cancellation is off, so CancellationPending
        ''' in DoWork stays False.
        ''' </summary>
        Friend Property backgroundWorker As BackgroundWorker
            Get
                If _backgroundWorker Is Nothing Then
                    _backgroundWorker = New BackgroundWorker
                    AddHandler _backgroundWorker.DoWork, AddressOf backgroundWorker_DoWork
                    AddHandler _backgroundWorker.ProgressChanged, AddressOf backgroundWorker_ProgressChanged
                    AddHandler _backgroundWorker.RunWorkerCompleted, AddressOf backgroundWorker_RunWorkerCompleted
                    _backgroundWorker.WorkerReportsProgress = True
                    _backgroundWorker.WorkerSupportsCancellation = False
                End If
                Return _backgroundWorker
            End Get
            Set(ByVal value As BackgroundWorker)
                _backgroundWorker = value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy setup, for the worker that loads a single file.
        ''' </summary>
        Friend Property backgroundWorkerFile As BackgroundWorker
            Get
                If _backgroundWorkerFile Is Nothing Then
                    _backgroundWorkerFile = New BackgroundWorker
                    AddHandler _backgroundWorkerFile.DoWork, AddressOf backgroundWorkerFile_DoWork
                    AddHandler _backgroundWorkerFile.ProgressChanged, AddressOf backgroundWorkerFile_ProgressChanged
                    AddHandler _backgroundWorkerFile.RunWorkerCompleted, AddressOf backgroundWorkerFile_RunWorkerCompleted
                    _backgroundWorkerFile.WorkerReportsProgress = True
                    _backgroundWorkerFile.WorkerSupportsCancellation = False
                End If
                Return _backgroundWorkerFile
            End Get
            Set(ByVal value As BackgroundWorker)
                _backgroundWorkerFile = value
            End Set
        End Property

        ' Movers
        Public Sub MoveFisrtListObject()
            DataSelectedIndex = 0
        End Sub

        Public Sub MoveBackListObject()
            MoveBackDoc()
        End Sub

        Public Sub MoveNextListObject()
            MoveNextDoc()
        End Sub

        Public Sub MoveLastListObject()
            Try
                ' Count is read late bound; with no list loaded the call throws and the catch
                ' shows the message. For 5 items the index becomes 4.
                DataSelectedIndex = _dataItemsSource.Count - 1
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'BrowseFile
        Public Sub BrowseFile()
            Try
                Dim openFileDialog As New System.Windows.Forms.OpenFileDialog()

                openFileDialog.Filter = "Files (*.*)|*.*"
                openFileDialog.Title = HKLocalizeResources.GetString(NameOf(HKLocationSet.FilesExtensionTitle))
                ' Browsing starts in the folder of the current list.
                openFileDialog.InitialDirectory = DirectoryLoaded

                Dim result As System.Windows.Forms.DialogResult = openFileDialog.ShowDialog()

                ' Si se selecciona un archivo
                If result = System.Windows.Forms.DialogResult.OK Then
                    ' Se asigna la ruta del archivo a la propiedad
                    ' y se carga el archivo
                    LoadFileBackGround(openFileDialog.FileName)
                End If
                ' Difernte de Cancel no hiciese nada
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'BrowseFolder
        Public Sub BrowseFolder()
            Try
                Dim result As System.Windows.Forms.DialogResult
                Using fbd As New System.Windows.Forms.FolderBrowserDialog
                    fbd.Description = HKLocalizeResources.GetString(HKResourceKeys.SelectImageFolderdescription)

                    ' With an item selected, the dialog starts in that item's folder, read late
                    ' bound through DirectorioName; otherwise it starts in the current folder.
                    If DataSelectedItem Is Nothing Then
                        fbd.SelectedPath = DirectoryLoaded
                    Else
                        fbd.SelectedPath = DataSelectedItem.DirectorioName
                    End If
                    fbd.ShowNewFolderButton = False
                    result = fbd.ShowDialog()
                    ' DirectoryLoaded takes the dialog's path even when the user cancels; only OK
                    ' starts a reload.
                    DirectoryLoaded = fbd.SelectedPath
                End Using

                ' Difernte de Cancel no hiciese nada
                If result = System.Windows.Forms.DialogResult.OK Then
                    ' LoadFolder reads DirectoryLoaded, so it has to be assigned first, as done
                    ' above.
                    LoadFolder()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'Load
        Public Sub Loaded()
            ' Reads the command line into the folder and file lists that decide what is loaded at
            ' startup.
            Dim commandymas As New CommandsLineHelper
            ' Collects everything to show. Each synchronous load below replaces ListFilesObject,
            ' so its items are copied here before the next load runs.
            Dim Listbindeado As New List(Of Object)(0)
            Try
                commandymas.ProcessCommandLine()
                If commandymas.DirectoryCommandLines.Count > 0 Then
                    _ListOfDirectoryPath = commandymas.DirectoryCommandLines
                    ' Synchronous: Loaded blocks the UI thread until every command-line folder has
                    ' been read.
                    LoadFolderInicio()
                    Listbindeado.AddRange(ListFilesObject)
                End If
                If commandymas.InfoFilesCommandLines.Count > 0 Then
                    _ListOfFilePath = commandymas.FilesCommandLines
                    LoadFiles()
                    Listbindeado.AddRange(ListFilesObject)
                End If
                ' With no folders or files given, LoadFolderInicio finds _ListOfDirectoryPath
                ' Nothing and loads the folder its helper picks by itself.
                If commandymas.InfoFilesCommandLines.Count = 0 AndAlso commandymas.DirectoryCommandLines.Count = 0 Then
                    LoadFolderInicio()
                    Listbindeado.AddRange(ListFilesObject)
                End If

                ' More than one path in total (one folder plus one file gives 2) puts a UI entry,
                ' built from the accumulated _ListOfInfoFile, at index 0. It is kept in plistUno
                ' so later loads can insert it again.
                If commandymas.InfoFilesCommandLines.Count + commandymas.DirectoryCommandLines.Count > 1 Then
                    plistUno = New List(Of Object)(0)
                    plistUno.Add(New UI("Carpetas" & ControlChars.NewLine & "Cargadas", "Carpetas" & ControlChars.NewLine & "Cargadas", _ListOfInfoFile))
                    Listbindeado.InsertRange(0, plistUno)
                End If
                ' The combined list becomes the source before ActaulizarListasInterfaceThread
                ' binds it and rebuilds the transition pairs.
                ListFilesObject = Listbindeado
                ActaulizarListasInterfaceThread()
                'cargar las transiciones
                If GeneralOptions.Default.TwoWay Then
                    ' Restores the saved two-way pair index before marking two-way mode as
                    ' selected.
                    selectorsSelectedIndex = GeneralOptions.Default.TwoWayTransitions
                    twoWayIsSelected = True
                Else
                    ' One-way mode clears the two-way selector, restores the saved transition
                    ' index, then copies that transition's search text into the label.
                    selectorsSelectedIndex = -1
                    transitionsSelectedIndex = GeneralOptions.Default.OneWayTransition
                    Dim nuevotexto As String = TextSearch.GetText(TransitionSelectItem)
                    LabelTranstionContent = nuevotexto
                End If
                ' Counted on the combined list, so the leading entry, when present, is included.
                DataSelectedIndexCount = ListFilesObject.Count - 1
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'OnModeChanged
        Public Sub OnModeChanged()
            Try
                If Not IsNothing(_twoWayIsSelected) Then
                    ' Turning two-way mode off clears the selector index and saves the mode.
                    If Not _twoWayIsSelected Then
                        selectorsSelectedIndex = -1
                        GeneralOptions.Default.TwoWay = False
                        GeneralOptions.Default.Save()
                    ElseIf Not IsNothing(_twoWayIsSelected) Then
                        GeneralOptions.Default.TwoWay = True
                        ' Turning it on with no pair chosen restores the saved pair index. With a
                        ' pair chosen, that index is stored as the new default and saved.
                        If _selectorsSelectedIndex = -1 Then
                            selectorsSelectedIndex = GeneralOptions.Default.TwoWayTransitions
                        Else
                            GeneralOptions.Default.TwoWayTransitions = _selectorsSelectedIndex
                            GeneralOptions.Default.Save()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'transitions_SelectionChanged
        Public Sub transitions_SelectionChanged()
            Try
                ' Skips the -1 no-selection index and any change made before the label exists, so
                ' startup resets do not overwrite the saved transition.
                If transitionsSelectedIndex <> -1 AndAlso Not LabelTranstionContent Is Nothing Then
                    Dim nuevotexto As String = TextSearch.GetText(TransitionSelectItem)
                    LabelTranstionContent = nuevotexto
                    GeneralOptions.Default.OneWayTransition = transitionsSelectedIndex
                    GeneralOptions.Default.Save()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub


        'OnMouseLeftDown
        Public Sub OnMouseLeftDown()
            ' A left click moves forward only while the selection is not a UI item.
            If Not TypeOf DataSelectedItem Is UI Then
                MoveNextDoc()
            End If
        End Sub
        'OnMouseRightDown
        Public Sub OnMouseRightDown()
            If Not TypeOf DataSelectedItem Is UI Then
                MoveBackDoc()
            End If
        End Sub
        ' Privados -------------------------------------------
        Private Sub MoveNextDoc()
            ' Wraps around: with 5 items, index 4 goes to (4 + 1) Mod 5 = 0. A missing or empty
            ' list leaves the index unchanged.
            If _dataItemsSource Is Nothing OrElse _dataItemsSource.Count = 0 Then Exit Sub
            DataSelectedIndex = (DataSelectedIndex + 1) Mod (_dataItemsSource.Count)
        End Sub

        Private Sub MoveBackDoc()
            If _dataItemsSource Is Nothing OrElse _dataItemsSource.Count = 0 Then Exit Sub
            ' Count is added before subtracting because Mod keeps the sign of its left side. From
            ' 0 with 5 items, (0 + 5 - 1) Mod 5 = 4, where (0 - 1) Mod 5 would give -1.
            DataSelectedIndex = (DataSelectedIndex + _dataItemsSource.Count - 1) Mod _dataItemsSource.Count
        End Sub
        'scrollPicture_MouseDoubleClick
        Public Sub scrollPicture_MouseDoubleClick()
            Try
                If Not TypeOf DataSelectedItem Is UI Then
                    ' The first item's textInfo marks how the list was built. The folder marker,
                    ' or any other text, opens the selected document in the background; the file
                    ' marker just moves to the next page.
                    Dim vartext As Object = dataItemsSource(0).textInfo
                    If vartext = "Carpeta" & ControlChars.NewLine & "Cargada" Then
                        LoadFileBackGround(DataSelectedItem.uri.ToString)
                    ElseIf vartext = "Archivo" & ControlChars.NewLine & "Cargado" Then
                        MoveNextDoc()
                    Else
                        LoadFileBackGround(DataSelectedItem.uri.ToString)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'data_MouseDoubleClick
        Public Sub data_MouseDoubleClick()
            Try
                If Not TypeOf DataSelectedItem Is UI Then
                    ' Same marker test as scrollPicture_MouseDoubleClick, except that with the
                    ' file marker a double click does nothing.
                    Dim vartext As Object = dataItemsSource(0).textInfo
                    If vartext = "Carpeta" & ControlChars.NewLine & "Cargada" Then
                        LoadFileBackGround(DataSelectedItem.uri.ToString)
                    ElseIf vartext = "Archivo" & ControlChars.NewLine & "Cargado" Then
                    Else
                        LoadFileBackGround(DataSelectedItem.uri.ToString)
                    End If
                Else
                    ' With a UI item selected, either marker reloads the current folder in the
                    ' background; any other text reruns the whole startup load under a wait
                    ' cursor.
                    Dim vartext As Object = DataSelectedItem.textInfo
                    If vartext = "Carpeta" & ControlChars.NewLine & "Cargada" Then
                        LoadFolder()
                    ElseIf vartext = "Archivo" & ControlChars.NewLine & "Cargado" Then
                        LoadFolder()
                    Else
                        Mouse.OverrideCursor = Cursors.Wait
                        Loaded()
                        Mouse.OverrideCursor = Cursors.Arrow
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'LoadFiles
        Private Sub LoadFiles()
            Try
                ' Each file replaces ListFilesObject, so after the loop it holds the last file's
                ' list, while _ListOfInfoFile gathers the FileInfo entries of every file.
                For Each file As String In _ListOfFilePath
                    ' Carga los archivos pasados como parámetros por la línea de comandos [File]
                    ListPagesObject = New MainViewLoadFileHelper(file)
                    ListPagesObject.LoadFile()
                    ListFilesObject = ListPagesObject.FileList_data
                    If _ListOfInfoFile Is Nothing Then
                        _ListOfInfoFile = ListPagesObject.ListOfInfoFile
                    Else
                        _ListOfInfoFile.AddRange(ListPagesObject.ListOfInfoFile)
                    End If
                Next
                ' DirectoryLoaded ends up as the folder of the last file loaded.
                DirectoryLoaded = ListPagesObject.DirectoryFile
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try

        End Sub
        'LoadFile
        Public Sub LoadFile(ByVal strNameFile As String)
            ' Synchronous counterpart of LoadFileBackGround: the file loads on the UI thread under
            ' a wait cursor.
            Try
                Mouse.OverrideCursor = Cursors.Wait
                ListPagesObject = New MainViewLoadFileHelper(strNameFile)
                ListPagesObject.LoadFile()
                ListFilesObject = ListPagesObject.FileList_data
                DirectoryLoaded = ListPagesObject.DirectoryFile

                ' When the command line held several paths, the saved entry from plistUno goes
                ' back in at index 0 so it stays first after a reload.
                If LoadedWithList() Then
                    'si puede que cargara una serie de carpetas inmediatas a través de la línea de comando y por omisión de un archivo. Por ello se carga la primera UI de carpetas
                    ListFilesObject.InsertRange(0, plistUno)
                End If
                ActaulizarListasInterfaceThread()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
            ' Sits outside the Try, so the cursor is reset after a failure as well.
            Mouse.OverrideCursor = Cursors.Arrow
        End Sub
        'LoadFileBackGround
        Public Sub LoadFileBackGround(ByVal strNameFile As String)
            Try
                ' Only one file load runs at a time; a request made while busy returns without any
                ' message.
                If backgroundWorkerFile.IsBusy Then Exit Sub
                ' Shows the waiting indicator and empties the current list before the worker
                ' starts.
                MostrarMensajeEsperando()
                ListPagesObject = New MainViewLoadFileHelper(strNameFile)
                ' La primera vez no se carga la UI por más que se hayan pasado carpetas por la linea de comando y que sigan indicando antes o después de la carga del archivo, ya que no todas se cargan
                If LoadedWithList() Then
                    ' With several command-line paths, AddUiList is turned off, and the completion
                    ' handler inserts plistUno at index 0 instead.
                    ListPagesObject.AddUiList = False
                End If
                ListPagesObject.sBackWorker = backgroundWorkerFile 'Se suministra esta referencia para que se pueda reportar progreso
                ' DoWork reads the ListPagesObject field, not e.Argument, so the field must not be
                ' replaced while this worker runs, so a load asked for while it is busy is skipped.
                backgroundWorkerFile.RunWorkerAsync(ListPagesObject)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub

        ' Privados de solo esta clase
        'LoadFolder
        Private Sub LoadFolder()
            'operación larga
            Try
                ' A request made while the folder worker is running is dropped.
                If backgroundWorker.IsBusy Then Exit Sub
                MostrarMensajeEsperando()
                ListFilesFolderObject = New MainViewLoadFolderHelper
                ' The loader takes the folder to read from DirectoryLoaded, so callers set that
                ' property before calling.
                ListFilesFolderObject.DirectoryLoaded = DirectoryLoaded
                ' Gives the loader the worker so it can report progress, which ProgressChanged
                ' turns into ProgressText.
                ListFilesFolderObject.sBackWorker = backgroundWorker
                backgroundWorker.RunWorkerAsync(ListFilesFolderObject)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'LoadFolderInicio
        Private Sub LoadFolderInicio()
            ' Carga las carpetas suministradas como parámetros pàor línea de comandos [Folder]
            Try
                ListFilesFolderObject = New MainViewLoadFolderHelper
                ' Command-line folders are read in one call and their FileInfo entries appended.
                ' Otherwise the loader's own LoadFolder runs and its entries replace
                ' _ListOfInfoFile.
                If _ListOfDirectoryPath IsNot Nothing Then
                    ListFilesFolderObject.LoadFolderSOnLoaded(_ListOfDirectoryPath.ToArray)

                    If _ListOfInfoFile Is Nothing Then
                        _ListOfInfoFile = ListFilesFolderObject.ListOfInfoFile
                    Else
                        _ListOfInfoFile.AddRange(ListFilesFolderObject.ListOfInfoFile)
                    End If
                    'Si está cargado con una lista de carpetas no se desoye las unidades
                Else
                    ListFilesFolderObject.LoadFolder()
                    _ListOfInfoFile = ListFilesFolderObject.ListOfInfoFile
                End If
                ' Both values are read back from the loader here, which works because the calls
                ' above are synchronous.
                DirectoryLoaded = ListFilesFolderObject.DirectoryLoaded
                ListFilesObject = ListFilesFolderObject.FileList_data
                'B. Actualiza los objetos tipo listas
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'ActaulizarListasInterfaceThread
        Private Sub ActaulizarListasInterfaceThread()
            ' Con la carga obtenida ActaulizarListas
            'Este codigo es accesible porque este hilo realizo la oparación de llenar la lista
            'sin embargo si se intentase desde otro hilo el XAML no podria leer el codigo.
            Try
                ' Binding first makes dataItemsSource and ListFilesObject the same object.
                dataItemsSource = ListFilesObject
                ' ES el codigo de los transmisores Transiciones Cambiando a dos sentidos y viceversa.
                Dim loControl As FrameworkElement = New FrameworkElement
                Dim locTranstions As Transition() = DirectCast(loControl.FindResource("ForwardBackTransitions"), Transition())
                Dim lo As Integer = 0
                Dim lolista As List(Of MainViewTranstionsHelper) = New List(Of MainViewTranstionsHelper)
                ' The array is read in forward/back pairs. With 6 transitions, pairs (0,1), (2,3)
                ' and (4,5) give 3 selector items, each labelled with the search text of its first
                ' element.
                While lo < locTranstions.Length
                    Dim lonuevotransition As MainViewTranstionsHelper = New MainViewTranstionsHelper(locTranstions(lo), locTranstions(lo + 1), ListFilesObject)
                    TextSearch.SetText(lonuevotransition, TextSearch.GetText(locTranstions(lo)))
                    lolista.Add(lonuevotransition)
                    lo += 2
                End While
                selectorsItems = lolista

                ' Every refresh starts at the first item; backgroundWorkerFile_RunWorkerCompleted
                ' then moves on to index 1 when it can.
                DataSelectedIndex = 0
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub
        'InlineAssignHelper
        Private Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
            ' Assigns the value and returns it, so an assignment can sit inside an expression.
            target = value
            Return value
        End Function
        'InicializarListas
        Public Sub InicializarListas()
            ' dataItemsSource is the list object itself, so Clear empties the shared list before
            ' both references are dropped.
            If dataItemsSource IsNot Nothing Then dataItemsSource.Clear()
            dataItemsSource = Nothing
            ListFilesObject = Nothing
        End Sub
        'MostrarMensajeEsperando
        Public Sub MostrarMensajeEsperando()
            Try
                ' Called before a background load. The completion handlers hide the indicator
                ' again and reset the wait cursor set here.
                BocataVisibility = True
                InicializarListas()
                Mouse.OverrideCursor = Cursors.Wait
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub
        ' Lista de uis
        Private plistUno As New List(Of Object)(0)
        'LoadedWithList
        Public Function LoadedWithList() As Boolean
            ' True when the command line gave more than one path in total. Two files and no
            ' folders give True, one folder alone gives False, and one folder plus one file gives
            ' True; with nothing given the result is False.
            If _ListOfDirectoryPath Is Nothing Then
                If _ListOfFilePath Is Nothing Then
                    Return False ' No vienen nada por la linea de comando
                ElseIf _ListOfFilePath.Count > 1 Then
                    Return True  ' No vienen ni carpetas ni archivos pero Sto si no en el primero
                End If
            Else
                If _ListOfFilePath Is Nothing Then
                    If _ListOfDirectoryPath.Count > 1 Then
                        Return True ' No vienen ni carpetas ni archivos pero Sto si no en el primero
                    End If
                Else
                    If _ListOfFilePath.Count + _ListOfDirectoryPath.Count > 1 Then
                        Return True ' Vienen más de 1 archivos o carpetas
                    End If
                End If
            End If
            Return False
        End Function
        ' Manejo de los backgroundworkers
        Private Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Try
                Dim result As Boolean
                ' Runs on a thread-pool thread, so it leaves bound properties alone and hands its
                ' Boolean back through e.Result. Rethrowing passes the exception to
                ' RunWorkerCompleted as e.Error.
                result = ListFilesFolderObject.LoadFolder()
                If backgroundWorker.CancellationPending Then
                    e.Cancel = True
                Else
                    e.Result = result
                End If
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' BackgroundWorker raises this on the thread that called RunWorkerAsync, here the UI
        ''' thread, so bound properties can be updated.
        ''' </summary>
        Private Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Try
                If e.Cancelled Then
                    MessageBox.Show("Cancel Process.", "LOAD", MessageBoxButton.OK, MessageBoxImage.Asterisk)
                Else
                    ' OrElse matters here: e.Result is read only when there is no error, because
                    ' reading it after a failure throws.
                    If Not e.Error Is Nothing OrElse e.Result = False Then
                        MessageBox.Show(If(e.Error Is Nothing, "Error Loading", e.Error.Message), "Error Loading")
                    End If
                End If
                ' The clean-up below runs after any outcome, so even a failed load rebinds
                ' whatever the loader holds.
                BocataVisibility = False
                GeneralOptions.Default.LastFolderLoaded = DirectoryLoaded
                GeneralOptions.Default.Save()
                ' The loader's list replaces the current one, then plistUno goes back at index 0
                ' if several paths came from the command line.
                ListFilesObject = ListFilesFolderObject.FileList_data
                'Esta OK PAsarle una lista con OTROS elementos en Object
                ' Problemas de Threads Invalid cross-thread access , puesto que el datagrid lo ha definido otro thread. 
                If LoadedWithList() Then
                    ListFilesObject.InsertRange(0, plistUno)
                End If
                ' Taken before the refresh, and includes the leading entry when one was inserted.
                DataSelectedIndexCount = ListFilesObject.Count - 1
                ActaulizarListasInterfaceThread()
                Mouse.OverrideCursor = Cursors.Arrow
                ProgressText = ""
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub

        Private Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
            Try
                ' Shows the loader's reported percentage, for example "45 % proccess".
                ProgressText = e.ProgressPercentage & " % proccess"
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub


        Private Sub backgroundWorkerFile_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Try
                Dim result As Boolean
                ' Runs on a worker thread. The Boolean from LoadFile becomes e.Result, and an
                ' exception reaches the completion handler as e.Error.
                result = ListPagesObject.LoadFile()
                If backgroundWorkerFile.CancellationPending Then
                    e.Cancel = True
                Else
                    e.Result = result
                End If
            Catch ex As Exception
                Throw
            End Try
        End Sub
        Private Sub backgroundWorkerFile_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Try
                If e.Cancelled Then
                    MessageBox.Show("Cancel Process.", "LOAD", MessageBoxButton.OK, MessageBoxImage.Asterisk)
                    BocataVisibility = False
                Else
                    If Not e.Error Is Nothing OrElse e.Result = False Then
                        MessageBox.Show(If(e.Error Is Nothing, "Error Loading", e.Error.Message), "Error Loading")
                    End If
                End If
                BocataVisibility = False
                ' Takes the folder of the loaded file, so both browsing and LastFolderLoaded
                ' follow it.
                DirectoryLoaded = ListPagesObject.DirectoryFile
                GeneralOptions.Default.LastFolderLoaded = DirectoryLoaded
                GeneralOptions.Default.Save()
                ListFilesObject = ListPagesObject.FileList_data
                ' Problemas de Threads Invalid cross-thread access , puesto que el datagrid lo ha definido otro thread. 
                If LoadedWithList() Then
                    ListFilesObject.InsertRange(0, plistUno)
                End If
                ActaulizarListasInterfaceThread()
                ' The refresh has just set index 0; a list with more than one item moves on to
                ' index 1. With 4 items the index becomes 1 and DataSelectedIndexCount 3.
                If _dataItemsSource.Count > 1 Then
                    DataSelectedIndex = 1
                End If

                DataSelectedIndexCount = _dataItemsSource.Count - 1
                Mouse.OverrideCursor = Cursors.Arrow
                ProgressText = ""
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub

        Private Sub backgroundWorkerFile_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
            Try
                ProgressText = e.ProgressPercentage & " % proccess"
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub

        ' Procedimientos Relacionados con la barra superior ==================================================================
        ' OnClick
        Public Sub abrirBtn()
            Try
                If Not TypeOf DataSelectedItem Is UI Then
                    ' Passes the selected item's path, read late bound from uri, to Process.Start.
                    System.Diagnostics.Process.Start(DataSelectedItem.uri.ToString)
                Else
                    MessageBox.Show("Ningún documento activo. Está usted visualizando la lista de archivos, visualice un archivo.", "Abrir documento en aplicación predeterminada.", MessageBoxButton.OK, MessageBoxImage.Asterisk)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'OnClick
        Public Sub digitalizarBtn()
            Try
                ' The tool is looked for next to the application executable.
                Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "DigitalizacionGarmeViaPreview.exe")

                ' If the selected item has no folder, the tool starts without arguments. Otherwise
                ' it gets /I followed by the last segment of DirectoryLoaded in quotes; for
                ' C:\Docs\Invoices that is /I "Invoices".
                If String.IsNullOrEmpty(DataSelectedItem.DirectorioName) Then
                    System.Diagnostics.Process.Start(filePath)
                Else
                    Dim di As New DirectoryInfo(DirectoryLoaded)
                    System.Diagnostics.Process.Start(filePath, "/I """ & di.Name & """")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        ' OnClick
        Public Sub pArchivoBtn()
            Try
                ' Only the last segment of DirectoryLoaded is passed, such as Invoices for
                ' C:\Docs\Invoices. A True result reloads that folder in the background so the
                ' changes appear.
                Dim nombrecarpeta As String = New DirectoryInfo(DirectoryLoaded).Name
                Dim resultado As Boolean = ntnGarmeViaV3.EnviarAGarmevia(nombrecarpeta)
                If resultado Then
                    LoadFolder()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub

        'OnClick
        Public Sub digitalizarBtnGarmeVia()
            Try
                ' Same pattern as pArchivoBtn: the folder name goes out, and a True result
                ' triggers a background reload.
                Dim nombrecarpeta As String = New DirectoryInfo(DirectoryLoaded).Name
                Dim resultado As Boolean = ntnGarmeViaV3.DigitalizarconGarmeVia(nombrecarpeta)
                If resultado Then
                    LoadFolder()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub

        'OnClick
        Public Sub imprimirBtn()
            Try
                ' A UI selection has no single document to print, so the user is told and nothing
                ' is sent.
                If TypeOf DataSelectedItem Is UI Then
                    MessageBox.Show("Ningún documento activo. Está usted visualizando la lista de archivos, visualice un archivo.", "Imprimir documento.", MessageBoxButton.OK, MessageBoxImage.Asterisk)
                    Exit Sub
                End If
                Dim nuevoprint As New ntnPrinterHelper
                ' DocumentsUnkNow items are printed by their path; any other document goes through
                ' its FileInfoDoc.
                If TypeOf DataSelectedItem Is DocumentsUnkNow Then
                    nuevoprint.ImprimirDocumnetUnknow(DataSelectedItem.uri.ToString)
                Else
                    nuevoprint.ImprimirDocumentoGdPicture(DataSelectedItem.FileInfoDoc)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'OnClick
        Public Sub eliminarBtn()
            MsgBox("Has pulsado en  eliminarBtn")
        End Sub
        'OnClick
        Public Sub renombrarBtn()
            Try
                If TypeOf DataSelectedItem Is UI Then
                    MessageBox.Show("Está usted visualizando la lista de documento, visualice un documento.", "Renombrar documento.", MessageBoxButton.OK, MessageBoxImage.Asterisk)
                    Exit Sub
                End If
                ' The path and folder are read before InicializarListas drops the list and the
                ' selection it came from.
                Dim vDocumentFile As String = DataSelectedItem.uri.ToString
                Dim strDirectoryCurrent As String = DirectoryLoaded
                InicializarListas()
                ntnGarmeViaV3.RenombrarGarmevia(vDocumentFile) 'se renombra y sale ún cuadrodedialogo
                ' Restores the saved folder so LoadFolder reloads the same one, now holding the
                ' renamed file.
                DirectoryLoaded = strDirectoryCurrent
                LoadFolder()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End Sub
        'OnClick
        Public Sub zoomBtn()
            MsgBox("Has pulsado en  zoom")
        End Sub
        'OnClick
        Public Sub carpetaBtn()
            System.Diagnostics.Process.Start(DirectoryLoaded)
        End Sub
        ' =========================================================================================================================
    End Class
End Namespace
