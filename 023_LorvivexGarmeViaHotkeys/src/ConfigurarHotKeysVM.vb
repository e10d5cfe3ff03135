' Holds the editable state of the settings window: four hotkey strings, each with its own error
' text, plus the startup flag and the UI language. Assigning a hotkey checks it against the other
' three and against the saved configuration. It then asks HotkeyRegistrator whether the
' combination is already taken, unregisters the old combination and registers the new one through
' Registrar. Only after a successful registration is Factoria.HotKeyConfiguration saved. Startup
' and ActiveLang persist and apply their value on every assignment. PropertyChanged keeps the
' bindings in step, and every error setter also refreshes HasNoErrors.
Imports System.ComponentModel
Imports Lorvivex.GarmeVia.Localization

Public Class ConfigurarHotKeysVM
    Implements INotifyPropertyChanged

    'Atributos

    Private Property _HotkeyRegistrator As New HotkeyRegistrator

    ''' <summary>
    ''' True only when all four error texts are Nothing or empty. A failed hotkey therefore keeps
    ''' this False until that hotkey is cleared or assigned again.
    ''' </summary>
    Public ReadOnly Property HasNoErrors As Boolean
        Get
            Return String.IsNullOrEmpty(HotkeyGetFromClipboardErrorText) AndAlso
                   String.IsNullOrEmpty(HotkeyGetFromControlErrorText) AndAlso
                   String.IsNullOrEmpty(HotkeySearchErrorText) AndAlso
                   String.IsNullOrEmpty(HotkeyScanPreviewErrorText)
        End Get
    End Property

    Private _HotkeyGetFromClipboard As String
    ''' <summary>
    ''' Example: if Search already holds K and K is assigned here, nothing changes. If K equals the
    ''' saved HotKeyPortapapeles, it is stored without registering again. Otherwise K is checked,
    ''' registered and saved.
    ''' </summary>
    Public Property HotkeyGetFromClipboard As String
        Get
            Return _HotkeyGetFromClipboard
        End Get
        Set(ByVal value As String)

            ' A Nothing value clears the error but keeps the current hotkey.
            If IsNothing(value) Then
                HotkeyGetFromClipboardErrorText = String.Empty
            Else
                ' VB's Or evaluates every comparison. With VB string equality a Nothing field
                ' equals an empty string, so an empty value matches any hotkey that is still
                ' unset.
                If value = _HotkeySearch Or value = _HotkeyGetFromControl Or value = _HotkeyScanPreview Then
                    'No hacemos nada..
                Else
                    ' A value equal to the current hotkey but not to the saved one matches this
                    ' test and fails the inner test, so it changes nothing.
                    If value = _HotkeyGetFromClipboard Or value = Factoria.HotKeyConfiguration.HotKeyPortapapeles Then

                        If value = Factoria.HotKeyConfiguration.HotKeyPortapapeles Then
                            _HotkeyGetFromClipboard = value
                            NotifyPropertyChanged("HotkeyGetFromClipboard")
                        End If

                    Else

                        ' When the combination is already in use, only the error text is set. The
                        ' value is still stored and shown below, but it is neither registered nor
                        ' saved.
                        If _HotkeyRegistrator.IsHotKeyCurrentlyRegistered(value) Then
                            Dim error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoEnUso)
                            HotkeyGetFromClipboardErrorText = error_text
                        Else
                            HotkeyGetFromClipboardErrorText = String.Empty
                            ' The old combination is released first, so the action is not bound to
                            ' both the old and the new combination at once.
                            DeRegistrar(_HotkeyGetFromClipboard)

                            ' On failure the value stays visible with its error, and the save is
                            ' skipped, so the configuration keeps its previous hotkey.
                            If Not Registrar(value, EnumHotKeyType.GetFromClipboard) Then

                                Dim Error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoNoRegistrado)
                                HotkeyGetFromClipboardErrorText = Error_text
                                _HotkeyGetFromClipboard = value
                                NotifyPropertyChanged("HotkeyGetFromClipboard")
                                Exit Property

                            End If

                            ' The configuration is written only after the new combination has
                            ' registered.
                            Factoria.HotKeyConfiguration.HotKeyPortapapeles = value
                            Factoria.ConfigLoader.Save(Factoria.HotKeyConfiguration)
                        End If

                        _HotkeyGetFromClipboard = value
                        NotifyPropertyChanged("HotkeyGetFromClipboard")
                    End If
                End If
            End If

        End Set
    End Property

    Private _HotkeyGetFromClipboardErrorText As String
    Public Property HotkeyGetFromClipboardErrorText As String
        Get
            Return _HotkeyGetFromClipboardErrorText
        End Get
        Set(ByVal value As String)
            ' HasNoErrors is notified as well, because it is computed from this text and has no
            ' setter of its own.
            _HotkeyGetFromClipboardErrorText = value
            NotifyPropertyChanged("HotkeyGetFromClipboardErrorText")
            NotifyPropertyChanged("HasNoErrors")
        End Set
    End Property

    Private _HotkeyGetFromControl As String
    ''' <summary>
    ''' Same rules as HotkeyGetFromClipboard, checked against the other three hotkeys and against
    ''' HotKeyControl.
    ''' </summary>
    Public Property HotkeyGetFromControl As String
        Get
            Return _HotkeyGetFromControl
        End Get
        Set(ByVal value As String)

            If IsNothing(value) Then
                HotkeyGetFromControlErrorText = String.Empty

            Else
                If value = _HotkeySearch Or value = _HotkeyGetFromClipboard Or value = _HotkeyScanPreview Then
                    'No hacemos nada.
                Else
                    If value = _HotkeyGetFromControl Or value = Factoria.HotKeyConfiguration.HotKeyControl Then

                        If value = Factoria.HotKeyConfiguration.HotKeyControl Then
                            _HotkeyGetFromControl = value
                            NotifyPropertyChanged("HotkeyGetFromControl")
                        End If
                    Else
                        If _HotkeyRegistrator.IsHotKeyCurrentlyRegistered(value) Then
                            Dim error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoEnUso)
                            HotkeyGetFromControlErrorText = error_text
                        Else
                            HotkeyGetFromControlErrorText = String.Empty

                            DeRegistrar(_HotkeyGetFromControl)

                            If Not Registrar(value, EnumHotKeyType.GetFromControl) Then

                                Dim Error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoNoRegistrado)
                                HotkeyGetFromControlErrorText = Error_text
                                _HotkeyGetFromControl = value
                                NotifyPropertyChanged("HotkeyGetFromControl")
                                Exit Property

                            End If

                            Factoria.HotKeyConfiguration.HotKeyControl = value
                            Factoria.ConfigLoader.Save(Factoria.HotKeyConfiguration)
                        End If

                        _HotkeyGetFromControl = value
                        NotifyPropertyChanged("HotkeyGetFromControl")
                    End If
                End If

            End If

        End Set
    End Property

    Private _HotkeyGetFromControlErrorText As String
    Public Property HotkeyGetFromControlErrorText As String
        Get
            Return _HotkeyGetFromControlErrorText
        End Get
        Set(ByVal value As String)
            _HotkeyGetFromControlErrorText = value
            NotifyPropertyChanged("HotkeyGetFromControlErrorText")
            NotifyPropertyChanged("HasNoErrors")
        End Set
    End Property


    Private _HotkeySearch As String
    ''' <summary>
    ''' Same rules as HotkeyGetFromClipboard, checked against HotKeyBuscar. The early exit when the
    ''' saved value matches has the same effect, since nothing follows it.
    ''' </summary>
    Public Property HotkeySearch As String
        Get
            Return _HotkeySearch
        End Get
        Set(ByVal value As String)

            If IsNothing(value) Then
                HotkeySearchErrorText = String.Empty
            Else
                If value = _HotkeyGetFromControl Or value = _HotkeyGetFromClipboard Or value = _HotkeyScanPreview Then
                    'No hacemos nada.
                Else
                    If value = _HotkeySearch Or value = Factoria.HotKeyConfiguration.HotKeyBuscar Then

                        If value = Factoria.HotKeyConfiguration.HotKeyBuscar Then
                            _HotkeySearch = value
                            NotifyPropertyChanged("HotkeySearch")
                            Exit Property
                        End If

                    Else

                        If _HotkeyRegistrator.IsHotKeyCurrentlyRegistered(value) Then
                            Dim error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoEnUso)
                            HotkeySearchErrorText = error_text
                        Else
                            HotkeySearchErrorText = String.Empty
                            DeRegistrar(_HotkeySearch)

                            If Not Registrar(value, EnumHotKeyType.Search) Then

                                Dim Error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoNoRegistrado)
                                HotkeySearchErrorText = Error_text
                                _HotkeySearch = value
                                NotifyPropertyChanged("HotkeySearch")
                                Exit Property

                            End If

                            Factoria.HotKeyConfiguration.HotKeyBuscar = value
                            Factoria.ConfigLoader.Save(Factoria.HotKeyConfiguration)
                        End If

                        _HotkeySearch = value
                        NotifyPropertyChanged("HotkeySearch")
                    End If
                End If
            End If


        End Set
    End Property

    Private _HotkeySearchErrorText As String
    Public Property HotkeySearchErrorText As String
        Get
            Return _HotkeySearchErrorText
        End Get
        Set(ByVal value As String)
            _HotkeySearchErrorText = value
            NotifyPropertyChanged("HotkeySearchErrorText")
            NotifyPropertyChanged("HasNoErrors")
        End Set
    End Property

    Private _HotkeyScanPreview As String
    ''' <summary>
    ''' Same rules again, checked against HotKeyDigitalizarPreview and registered as
    ''' EnumHotKeyType.ScanPreview.
    ''' </summary>
    Public Property HotkeyScanPreview As String
        Get
            Return _HotkeyScanPreview
        End Get
        Set(ByVal value As String)

            If IsNothing(value) Then
                HotkeyScanPreviewErrorText = String.Empty
            Else
                If value = _HotkeySearch Or value = _HotkeyGetFromClipboard Or value = _HotkeyGetFromControl Then
                    'No hacemos nada
                Else
                    If value = _HotkeyScanPreview Or value = Factoria.HotKeyConfiguration.HotKeyDigitalizarPreview Then
                        If value = Factoria.HotKeyConfiguration.HotKeyDigitalizarPreview Then
                            _HotkeyScanPreview = value
                            NotifyPropertyChanged("HotkeyScanPreview")
                            Exit Property
                        End If

                    Else

                        If _HotkeyRegistrator.IsHotKeyCurrentlyRegistered(value) Then
                            Dim error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoEnUso)
                            HotkeyScanPreviewErrorText = error_text
                        Else
                            HotkeyScanPreviewErrorText = String.Empty
                            DeRegistrar(_HotkeyScanPreview)

                            If Not Registrar(value, EnumHotKeyType.ScanPreview) Then

                                Dim Error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoNoRegistrado)
                                HotkeyScanPreviewErrorText = Error_text
                                _HotkeyScanPreview = value
                                NotifyPropertyChanged("HotkeyScanPreview")
                                Exit Property

                            End If

                            Factoria.HotKeyConfiguration.HotKeyDigitalizarPreview = value
                            Factoria.ConfigLoader.Save(Factoria.HotKeyConfiguration)
                        End If

                        _HotkeyScanPreview = value
                        NotifyPropertyChanged("HotkeyScanPreview")
                    End If
                End If
            End If

        End Set
    End Property

    Private _HotkeyScanPreviewErrorText As String
    Public Property HotkeyScanPreviewErrorText As String
        Get
            Return _HotkeyScanPreviewErrorText
        End Get
        Set(ByVal value As String)
            _HotkeyScanPreviewErrorText = value
            NotifyPropertyChanged("HotkeyScanPreviewErrorText")
            NotifyPropertyChanged("HasNoErrors")
        End Set
    End Property


    Private _Startup As Boolean
    ''' <summary>
    ''' Nothing is compared against the current value. Every assignment saves the configuration and
    ''' calls EstablecerInicioEnElArranque, including the assignment made while the window loads.
    ''' </summary>
    Public Property Startup As Boolean
        Get
            Return _Startup
        End Get
        Set(ByVal value As Boolean)
            _Startup = value
            Factoria.HotKeyConfiguration.ArrancarAlInicio = value
            Factoria.ConfigLoader.Save(Factoria.HotKeyConfiguration)
            Factoria.ControladorDeInicio.EstablecerInicioEnElArranque(value)
            NotifyPropertyChanged("Startup")
        End Set
    End Property

    Private _ActiveLange As String
    ''' <summary>
    ''' The value is saved and then applied through a new ControladorIdioma on each assignment.
    ''' PropertyChanged is not raised for ActiveLang.
    ''' </summary>
    Public Property ActiveLang As String
        Get
            Return _ActiveLange
        End Get
        Set(ByVal value As String)
            _ActiveLange = value

            'Guardamos el valor actual.
            Factoria.HotKeyConfiguration.IdiomaUI = value
            Factoria.ConfigLoader.Save(Factoria.HotKeyConfiguration)

            'Cambiamos el idioma.
            Dim ControladorIdioma As New ControladorIdioma
            ControladorIdioma.EstablecerIdiomaUI(value)
        End Set
    End Property


    Public Event PropertyChanged(ByVal obj As Object,
                                 ByVal e As ComponentModel.PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
    'Constructor.


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Lets a caller supply its own HotkeyRegistrator in place of the default one.
    ''' </summary>
    Public Sub New(ByVal HotkeyRegistrator As HotkeyRegistrator)
        Me._HotkeyRegistrator = HotkeyRegistrator

    End Sub

    'Métodos.

    Public Sub SetError(ByVal hotkeytype As EnumHotKeyType)
        ' Every type gets the "not registered" text. A type that matches none of the four checks
        ' changes nothing.
        Dim Error_text = HKLocalizeResources.GetString(HKResourceKeys.AtajoNoRegistrado)

        If hotkeytype = EnumHotKeyType.GetFromClipboard Then HotkeyGetFromClipboardErrorText = Error_text
        If hotkeytype = EnumHotKeyType.GetFromControl Then HotkeyGetFromControlErrorText = Error_text
        If hotkeytype = EnumHotKeyType.Search Then HotkeySearchErrorText = Error_text
        If hotkeytype = EnumHotKeyType.ScanPreview Then HotkeyScanPreviewErrorText = Error_text

    End Sub

    ''' <summary>
    ''' Property names are passed as strings, so renaming a property also means changing these
    ''' literals, or bindings stop updating.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me,
                                   New PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Picks the HotkeysController action that matches the type and registers it against
    ''' ControladorDeVentanas.VentanaMain. Any exception from RegisterHotKey is turned into False,
    ''' which the setters report as AtajoNoRegistrado.
    ''' </summary>
    Private Function Registrar(ByVal KeyDefinition As String,
                               ByVal type As EnumHotKeyType) As Boolean

        Dim MainWindow As MainWindow = ControladorDeVentanas.VentanaMain
        Dim HotkeysController As HotkeysController = Factoria.HotkeysController
        Dim Method As System.Action

        'Asignamos el método a pasar corespondiente.
        If type = EnumHotKeyType.GetFromClipboard Then Method = AddressOf HotkeysController.GetFromClipboard
        If type = EnumHotKeyType.GetFromControl Then Method = AddressOf HotkeysController.GetFromControl
        If type = EnumHotKeyType.Search Then Method = AddressOf HotkeysController.Search
        If type = EnumHotKeyType.ScanPreview Then Method = AddressOf HotkeysController.ScanPreview


        'Intentamos realizar el registro.
        Try

            Me._HotkeyRegistrator.RegisterHotKey(MainWindow,
                                                 KeyDefinition,
                                                 Method)
        Catch ex As Exception
            'Si falla el proceso de registro retornamos false.
            Return False
        End Try

        'Si tiene éxito retornamos true.
        Return True

    End Function

    ''' <summary>
    ''' Any exception while unregistering is turned into False. The setters ignore this result and
    ''' go on to register the new combination.
    ''' </summary>
    Private Function DeRegistrar(ByVal KeyDefinition As String) As Boolean

        Dim MainWindow As MainWindow = ControladorDeVentanas.VentanaMain
        Dim HotkeysController As HotkeysController = Factoria.HotkeysController


        'Intentamos eliminar el registro.
        Try

            Me._HotkeyRegistrator.UnregisterSpecificHoyKey(KeyDefinition)
        Catch
            'Si falla el proceso retornamos false.
            Return False
        End Try

        'Si tiene éxito retornamos true.
        Return True

    End Function


End Class
