' Entry point to the policy helpers: assigning the configuration root directory loads the INI
' settings and rebuilds the five helper objects, which the read-only properties then hand out.
' Both constructors assign the root through that property, so the helpers exist once construction
' ends. Policy data objects come either from a full number, whose INI path the files helper
' resolves, or straight from a path.
Imports VelraNo_3_0._0

Public Class ClsPolizas
    Dim _DirectorioRaizConf As String = Nothing
    Dim _Inis As ClsInisNotarnet = Nothing
    Dim _archivos As ClsArchivosPolizas
    Dim _carpetas As ClsCarpetasPolizas
    Dim _otros As ClsOtrosPolizas
    Dim _Notarios As ClsNotarios = Nothing
    Dim _Notaria As ClsNotaria = Nothing
    ''' <summary>
    ''' Takes the root from ConfigurationPath and assigns it through the property so the helpers get
    ''' built.
    ''' </summary>
    Public Sub New()
        Dim str As String
        str = ConfigurationPath.GetConfigurationDirectory
        DirectorioRaizConf = str
    End Sub
    Public Sub New(ByVal strDirRaizConf As String)
        ' Only this overload enables visual styles.
        System.Windows.Forms.Application.EnableVisualStyles()
        Me.DirectorioRaizConf = strDirRaizConf
    End Sub


    Public Property DirectorioRaizConf() As String
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal Value As String)
            ' Reassigning replaces every helper; references callers obtained earlier still point
            ' to the old instances.
            _DirectorioRaizConf = Value
            _Inis = ClsInisNotarnet.NewInisNotarnet(_DirectorioRaizConf)

            ' The files helper receives this object rather than the INI settings, unlike the
            ' others.
            _archivos = New ClsArchivosPolizas(Me)
            _carpetas = New ClsCarpetasPolizas(_Inis)
            _otros = New ClsOtrosPolizas(_Inis)

            _Notarios = New ClsNotarios(_Inis)
            _Notaria = New ClsNotaria(_Inis)
        End Set
    End Property

    Public ReadOnly Property Carpetas() As ClsCarpetasPolizas
        Get
            Return _carpetas
        End Get
    End Property
    Public ReadOnly Property Otros() As ClsOtrosPolizas
        Get
            Return _otros
        End Get
    End Property
    Public ReadOnly Property Notaria() As ClsNotaria
        Get
            Return _Notaria
        End Get
    End Property

    Public ReadOnly Property Notarios() As ClsNotarios
        Get
            Return _Notarios
        End Get
    End Property

    Public ReadOnly Property Archivos() As ClsArchivosPolizas
        Get
            Return _archivos
        End Get
    End Property
    Public Function NewDatosPolizaFromNumeroCompleto(ByVal strNumeroCompleto As String) As ClsDatosPoliza
        Dim strPath As String
        ' The files helper builds the INI path from the number with the ".ini" extension.
        strPath = Archivos.RutaIniDatosPoliza(strNumeroCompleto, ".ini")
        Return New ClsDatosPoliza(strPath)
    End Function
    Public Function NewDatosPolizaFromPath(ByVal strPathIni As String) As ClsDatosPoliza
        ' The path is used as given, with no resolution.
        Return New ClsDatosPoliza(strPathIni)
    End Function

End Class
