''' <summary>
'''  Clase que sirve para gestionar el archivo de configuración del Notarnet.
''' </summary>
<ComClass("2cac9a8a-3ade-4529-9e05-9925c2dfc7ac", "81da1093-8c85-4e69-a2dc-1b495a4f9834", "b77b214b-5d0f-4dba-803e-1a8dde4a9b10")>
Public Class EnlaceNotarnet

    ''' <summary>
    ''' These repeat the GUIDs from the ComClass attribute, so keep the two in step when changing
    ''' either.
    ''' </summary>
    Public Const ClassId As String = "2cac9a8a-3ade-4529-9e05-9925c2dfc7ac"
    Public Const InterfaceId As String = "81da1093-8c85-4e69-a2dc-1b495a4f9834"
    Public Const EventsId As String = "b77b214b-5d0f-4dba-803e-1a8dde4a9b10"

    ''' <summary>
    ''' Dim at class level makes this a private field. It is the root object from which every
    ''' section object below is taken.
    ''' </summary>
    Dim _obj As PelleVan.ClsEnlaceNotarnet

    ''' <summary>
    ''' Unlike the other wrappers, this class has a parameterless constructor, which COM needs in
    ''' order to create it; Sub New in a class is public by default. It builds its own
    ''' PelleVan.ClsEnlaceNotarnet rather than receiving one.
    ''' </summary>
    Sub New()
        _obj = New PelleVan.ClsEnlaceNotarnet
    End Sub

    ''' <summary>
    ''' Forwards directly. The wrapper keeps no flag, so repeated calls all reach the inner object.
    ''' </summary>
    Public Sub AbrirConfDirectorios()
        _obj.AbrirConfDirectorios()
    End Sub

    Public ReadOnly Property ActiveX() As IxroVel.ActiveX
        Get
            ' Each section property passes the inner sub-object through CastCacheHelper.CastCache,
            ' which yields the wrapper type the property declares. The inner object is fetched
            ' again on every read.
            Return CastCacheHelper.CastCache(_obj.ActiveX)
        End Get
    End Property

    Public ReadOnly Property Archivos() As IxroVel.Archivos
        Get
            Return CastCacheHelper.CastCache(_obj.Archivos)
        End Get
    End Property

    Public ReadOnly Property AssemblyName() As String
        Get
            Return _obj.AssemblyName
        End Get
    End Property

    Public ReadOnly Property Campos() As IxroVel.Campos
        Get
            Return CastCacheHelper.CastCache(_obj.Campos)
        End Get
    End Property

    Public ReadOnly Property Carpetas() As CarpetasENotarnet
        Get
            Return CastCacheHelper.CastCache(_obj.Carpetas)
        End Get
    End Property

    Public ReadOnly Property ConInfo() As ConInfo
        Get
            Return CastCacheHelper.CastCache(_obj.ConInfo)
        End Get
    End Property

    Public ReadOnly Property ContadoresImpresion() As ContadoresImpresion
        Get
            Return CastCacheHelper.CastCache(_obj.ContadoresImpresion)
        End Get
    End Property

    Public ReadOnly Property CV() As CV
        Get
            Return CastCacheHelper.CastCache(_obj.CV)
        End Get
    End Property

    ''' <summary>
    ''' Forwarded both ways without validation. The wrapper does not reopen or reload anything when
    ''' the value changes.
    ''' </summary>
    Public Property DirectorioRaizConf() As String
        Get
            Return _obj.DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            _obj.DirectorioRaizConf = value
        End Set
    End Property

    Public ReadOnly Property Imagenes() As IxroVel.Imagenes
        Get
            Return CastCacheHelper.CastCache(_obj.Imagenes)
        End Get
    End Property

    Public ReadOnly Property ImpExp() As ImpExp
        Get
            Return CastCacheHelper.CastCache(_obj.ImpExp)
        End Get
    End Property

    Public ReadOnly Property Impresoras() As Impresoras
        Get
            Return CastCacheHelper.CastCache(_obj.Impresoras)
        End Get
    End Property

    Public ReadOnly Property IndiceUnico() As IndiceUnico
        Get
            Return CastCacheHelper.CastCache(_obj.IndiceUnico)
        End Get
    End Property

    ''' <summary>
    ''' Nombre, AssemblyName, Path and Version are read-only strings taken from the inner object on
    ''' each access.
    ''' </summary>
    Public ReadOnly Property Nombre() As String
        Get
            Return _obj.Nombre
        End Get
    End Property
    Public ReadOnly Property Notaria() As IxroVel.Notaria
        Get
            Return CastCacheHelper.CastCache(_obj.Notaria)
        End Get
    End Property

    Public ReadOnly Property Notarios() As IxroVel.Notarios
        Get
            Return CastCacheHelper.CastCache(_obj.Notarios)
        End Get
    End Property

    Public ReadOnly Property Otros() As OtrosENotarnet
        Get
            Return CastCacheHelper.CastCache(_obj.Otros)
        End Get
    End Property

    Public ReadOnly Property OVC() As OVC
        Get
            Return CastCacheHelper.CastCache(_obj.OVC)
        End Get
    End Property

    Public ReadOnly Property Path() As String
        Get
            Return _obj.Path
        End Get
    End Property


    ''' <summary>
    ''' This is one of only two writable properties here, alongside DirectorioRaizConf, and writes
    ''' pass through unchanged.
    ''' </summary>
    Public Property TituloVentana() As String
        Get
            Return _obj.TituloVentana
        End Get
        Set(ByVal value As String)
            _obj.TituloVentana = value
        End Set
    End Property
    ''' <summary>
    ''' Like the other section properties, returns whatever CastCache produces for the inner
    ''' Verificaciones object.
    ''' </summary>
    Public ReadOnly Property Verificaciones() As IxroVel.Verificaciones
        Get
            Return CastCacheHelper.CastCache(_obj.Verificaciones)
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return _obj.Version
        End Get
    End Property

End Class
