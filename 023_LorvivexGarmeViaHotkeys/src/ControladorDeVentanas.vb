' Tracks which of the application's secondary windows (hotkey configuration, about, search) are
' open and exposes that state as bindable properties. Each Abrir method builds a new window, hooks
' its ContentRendered event to set the matching flag and its Closed event to clear it, then shows
' it modally only if that flag is not already set. Each flag setter raises change notifications
' for its own name and for the combined VenatanaAbierta, so bindings to either stay current.
Imports System.ComponentModel

Public Class ControladorDeVentanas
    Implements INotifyPropertyChanged


#Region "Attributes"
    Private _VentanaAcercaDeAbierta As Boolean
    Private _VentanaBusquedaAbierta As Boolean


#End Region

#Region "Public Properties"

    ''' <summary>
    ''' True while any of the three windows is flagged open; it has no field of its own, which is
    ''' why every flag setter also notifies this name.
    ''' </summary>
    Public ReadOnly Property VenatanaAbierta() As Boolean
        Get
            Return _VentanaConfigurarHoyKeysAbierta Or _VentanaAcercaDeAbierta Or _VentanaBusquedaAbierta
        End Get

    End Property

    ''' <summary>
    ''' Public backing store for VentanaConfigurarHoyKeysAbierta; assigning it directly changes the
    ''' value without raising PropertyChanged.
    ''' </summary>
    Public Property _VentanaConfigurarHoyKeysAbierta As Boolean
    Public Property VentanaConfigurarHoyKeysAbierta() As Boolean
        Get
            Return _VentanaConfigurarHoyKeysAbierta
        End Get
        Set(value As Boolean)
            _VentanaConfigurarHoyKeysAbierta = value
            NotifyPropertyChanged("VentanaConfigurarHoyKeysAbierta")
            NotifyPropertyChanged("VenatanaAbierta")
        End Set
    End Property

    Public Property VentanaAcercaDeAbierta() As Boolean
        Get
            Return _VentanaAcercaDeAbierta
        End Get
        Set(value As Boolean)
            _VentanaAcercaDeAbierta = value
            NotifyPropertyChanged("VentanaAcercaDeAbierta")
            NotifyPropertyChanged("VenatanaAbierta")
        End Set
    End Property

    Public Property VentanaBusquedaAbierta() As Boolean
        Get
            Return _VentanaBusquedaAbierta
        End Get
        Set(value As Boolean)
            _VentanaBusquedaAbierta = value
            NotifyPropertyChanged("VentanaBusquedaAbierta")
            NotifyPropertyChanged("VenatanaAbierta")
        End Set
    End Property

    Public Shared Property VentanaMain As MainWindow

#End Region

#Region "Public Methods"

    Public Sub AbrirVentanaConfiguradorHotKeys()
        Dim VConfigurarHoyKeys As New ConfigurarHotKeys()
        ' The flag becomes True only once the window has drawn its content, and Closed resets it
        ' when the dialog ends.
        AddHandler VConfigurarHoyKeys.Closed, Sub() VentanaConfigurarHoyKeysAbierta = False
        AddHandler VConfigurarHoyKeys.ContentRendered, Sub() VentanaConfigurarHoyKeysAbierta = True

        ' ShowDialog blocks until the window closes, so this check is only reached with the flag
        ' set by code running while the dialog is up; the new instance is then never shown.
        If Not VentanaConfigurarHoyKeysAbierta Then
            VConfigurarHoyKeys.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the parameterless overload, but hands the list of hotkey types that failed to
    ''' register to the window's constructor.
    ''' </summary>
    Public Sub AbrirVentanaConfiguradorHotKeys(Errors As List(Of EnumHotKeyType))
        Dim VConfigurarHoyKeys As New ConfigurarHotKeys(Errors)
        AddHandler VConfigurarHoyKeys.Closed, Sub() VentanaConfigurarHoyKeysAbierta = False
        AddHandler VConfigurarHoyKeys.ContentRendered, Sub() VentanaConfigurarHoyKeysAbierta = True


        If Not VentanaConfigurarHoyKeysAbierta Then
            VConfigurarHoyKeys.ShowDialog()
        End If

    End Sub

    Public Sub AbrirVentanaAcecaDe()
        Dim VAcercaDe As New AcercaDe()
        AddHandler VAcercaDe.Closed, Sub() VentanaAcercaDeAbierta = False
        AddHandler VAcercaDe.ContentRendered, Sub() VentanaAcercaDeAbierta = True

        If Not VentanaAcercaDeAbierta Then
            VAcercaDe.ShowDialog()
        End If

    End Sub

    Public Function AbrirVentanabuscar() As String
        Dim VentanaBusqueda As New SearchWindow()

        AddHandler VentanaBusqueda.Closed, Sub() VentanaBusquedaAbierta = False
        AddHandler VentanaBusqueda.ContentRendered, Sub() VentanaBusquedaAbierta = True

        If Not VentanaBusquedaAbierta Then
            VentanaBusqueda.ShowDialog()
            ' Read after ShowDialog returns, that is, after the user has closed the search window.
            Return VentanaBusqueda.Result
        End If

        ' Returned when a search window is already flagged open.
        Return String.Empty
    End Function

#End Region

#Region "INotifyPropertyChanged Members"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub
#End Region

End Class
