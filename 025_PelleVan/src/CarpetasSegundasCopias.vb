''' <summary>
''' Implementa los accesos directos a los diferentes carpetas que gestiona Notarnet
''' </summary>
Public Class CarpetasSegundasCopias
    Inherits ClsCarpetas

#Region " Variables miembro "

    ''' <summary>
    ''' Needs parent.InisNotarnet to be set before construction. SegundasCopias assigns it before
    ''' creating this object.
    ''' </summary>
    Dim _parent As SegundasCopias = Nothing
    Dim _CarpetasDocUni As ClsCarpetasDocUni = Nothing

#End Region

#Region " Constructores "
    Friend Sub New(ByVal parent As SegundasCopias)
        MyBase.New(parent.InisNotarnet)
        _parent = parent
        ' Uses the same ini access as the base class.
        _CarpetasDocUni = New ClsCarpetasDocUni(_parent.InisNotarnet)
    End Sub
#End Region

#Region "Métodos"

    ''' <summary>
    ''' Always returns True and leaves the three arrays untouched.
    ''' </summary>
    Public Overrides Function VerificarCarpetasNoIU(ByRef resultError() As String, _
                                                    ByRef resultAviso() As String, _
                                                    ByRef resultIgnorar() As String) As Boolean
        'Las carpetas de imágenes no son del indice único
        'Devolvemos true indicando que no ha habido ningún error

        Return True
    End Function

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Base (disco i) para los documentos unificados.
    ''' </summary>
    ''' <value>Ruta de la base de documentos unificados.</value>
    Public ReadOnly Property DocUni() As ClsCarpetasDocUni
        Get
            Return _CarpetasDocUni
        End Get
    End Property

    ''' <summary>
    ''' Carpeta en la que se almacenan las imágenes de las segundas copias de archivo.
    ''' </summary>
    ''' <value>Ruta de la carpeta.</value>
    Public Property Imagenes() As String
        Get
            ' Stored through DocUni, not in SegundasCopias.ini.
            Return _CarpetasDocUni.SegundasCopias
        End Get
        Set(ByVal value As String)
            _CarpetasDocUni.SegundasCopias = value
        End Set
    End Property

    ''' <summary>
    ''' Carpeta en la que se almacenas los modelos usados para generar las segundas copias de archivo.
    ''' </summary>
    ''' <value>Ruta de la carpeta.</value>
    Public Property Modelos() As String
        Get
            ' Stored in SegundasCopias.ini, section Configuracion, key RutaModelos.
            Return _parent.IniDatos.ReadEntry("Configuracion", "RutaModelos", "")
        End Get
        Set(ByVal value As String)
            _parent.IniDatos.WriteEntry("Configuracion", "RutaModelos", value)
        End Set
    End Property

#End Region

End Class
