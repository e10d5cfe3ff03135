' Root identity object that builds the whole configuration graph from a configuration directory:
' the settings store, the archive, folder and miscellaneous helpers, and the notary data. Setting
' DirectorioRaizConf loads a fresh settings set and recreates every child over it. Both
' constructors go through that setter, so the children exist as soon as construction finishes.
Imports System.Windows.Forms

<ComClass("b09a43e7-d002-4ca8-bdbe-3ac739fe6f1b", "30d96639-7cbd-4385-b85b-5d29eebb3705", "a3700426-a71d-4019-a1d6-425956b57680")> _
Public Class ClsIdentidad
    Implements IPrileMex.IIdentidad

#Region "Declaraciones variables internas"

    Private _DirectorioRaizConf As String = Nothing

    Private _Inis As ClsInisNotarnet = Nothing

    Private _archivos As ClsArchivosIdentidad
    Private _carpetas As ClsCarpetasIdentidad
    Private _otros As ClsOtrosIdentidad

    Private _Notarios As ClsNotarios = Nothing
    Private _Notaria As ClsNotaria = Nothing

#End Region


#Region "Inicializacion"

    Public Sub New()
        ' Uses the directory supplied by ConfigurationPath when the caller gives none; unlike the
        ' other constructor, this one does not enable visual styles.
        Dim strDirRaizConf As String = ConfigurationPath.GetConfigurationDirectory

        DirectorioRaizConf = strDirRaizConf
    End Sub
    Public Sub New(ByVal strDirRaizConf As String)
        Application.EnableVisualStyles()

        DirectorioRaizConf = strDirRaizConf
    End Sub

#End Region

#Region "Miembros de la interfaz"

    ReadOnly Property Archivos() As IPrileMex.IArchivosIdentidad Implements IPrileMex.IIdentidad.Archivos
        Get
            Return _archivos
        End Get
    End Property

    ReadOnly Property Carpetas() As IPrileMex.ICarpetasIdentidad Implements IPrileMex.IIdentidad.Carpetas
        Get
            Return _carpetas
        End Get
    End Property

    Property DirectorioRaizConf() As String Implements IPrileMex.IIdentidad.DirectorioRaizConf
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal Value As String)
            _DirectorioRaizConf = Value

            ' The settings are loaded before the children because every child except the archive
            ' helper receives them. References a caller took from earlier reads keep pointing at
            ' the previous settings.
            _Inis = ClsInisNotarnet.NewInisNotarnet(Me._DirectorioRaizConf)

            ' The archive helper takes this object as its owner instead of the settings store.
            _archivos = New ClsArchivosIdentidad(Me)
            _carpetas = New ClsCarpetasIdentidad(_Inis)
            _otros = New ClsOtrosIdentidad(_Inis)

            _Notarios = New ClsNotarios(_Inis)
            _Notaria = New ClsNotaria(_Inis)
        End Set
    End Property

    ReadOnly Property Notaria() As IPrileMex.INotaria Implements IPrileMex.IIdentidad.Notaria
        Get
            Return _Notaria
        End Get
    End Property

    ReadOnly Property Notarios() As IPrileMex.INotarios Implements IPrileMex.IIdentidad.Notarios
        Get
            Return _Notarios
        End Get
    End Property

    ReadOnly Property Otros() As IPrileMex.IOtrosIdentidad Implements IPrileMex.IIdentidad.Otros
        Get
            Return _otros
        End Get
    End Property

#End Region

End Class
