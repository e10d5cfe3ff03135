''' <summary>
''' <para>Clase que proporciona rutas de carpetas para buscar archivos.</para>
''' <para>Pertenencia a Notarnet: ENotarnet</para>
''' </summary>
''' <remarks></remarks>
<Microsoft.VisualBasic.ComClassAttribute(ClsCarpetasParrafos.ClassId, ClsCarpetasParrafos.InterfaceId, ClsCarpetasParrafos.EventsId)> _
Public Class ClsCarpetasParrafos
    Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos
    ''' <summary>
    ''' These identifiers fix the COM class, interface and events of this type. Registered
    ''' clients look the type up by them, so they must not change.
    ''' </summary>
    Public Const ClassId As String = "678A5FB9-F9FA-4E2E-842E-8F04373290FA"
    Public Const InterfaceId As String = "61AA649B-0136-4F90-80C1-7BE948EAF93A"
    Public Const EventsId As String = "7C38FC5C-8DB0-4F5D-8CD7-4F537FD6F215"
    ''' <summary>
    ''' Instancia el objeto que proporciona los datos de las carpetas.
    ''' </summary>
    ''' <param name="carpetasENotarnet">El objeto de la clase ClsCarpetasENotarnet al que pertenece el objeto</param>
    ''' <remarks></remarks>
    Friend Sub New(carpetasENotarnet As ClsCarpetasENotarnet)
        ' Every path below is resolved through this owner on each call. Nothing is cached, so
        ' a changed root shows up on the next read.
        _carpetasENotarnet = carpetasENotarnet
    End Sub
    <System.Runtime.InteropServices.ComVisibleAttribute(False)> _
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            ' The settings are fetched from the owner on every access rather than kept here.
            Return _carpetasENotarnet.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' The root is the "ruta" key of the "ruta" section of the Notarhis settings, and it is
    ''' empty when the key is missing. Setting it rewrites that file and moves every folder
    ''' below.
    ''' </summary>
    Public Property Raiz() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Raiz
        Get
            Return Me.InisNotarnet.Notarhis.ReadEntry("ruta", "ruta", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarhis.WriteEntry("ruta", "ruta", value)
        End Set
    End Property

    ''' <summary>
    ''' Carpeta raíz de advertencias especiales.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property AdvertenciasEspeciales As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.AdvertenciasEspeciales
        Get
            ' With the root C:\Parrafos this gives C:\Parrafos\AdvEsp. With an empty root,
            ' Path.Combine returns just AdvEsp, which is a path relative to the current
            ' directory.
            Return IO.Path.Combine(Me.Raiz, "AdvEsp")
        End Get
    End Property

    ''' <summary>
    ''' Carpeta raíz de los parrafos de campo
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Campos As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Campos
        Get
            Return IO.Path.Combine(Me.Raiz, "Campos")
        End Get
    End Property

    ''' <summary>
    ''' Obtiene la carpeta raíz de compraventas
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Compraventas As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Compraventas
        Get
            ' The folder names are fixed strings that differ from the property names
            ' (CompraVent, Fiscal, Parte, Titular). They must match the folders on disk, not
            ' the members.
            Return IO.Path.Combine(Me.Raiz, "CompraVent")
        End Get
    End Property

    ''' <summary>
    ''' Obtiene la carpeta de los párrafos de encabezamientos y cierres
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property EncabezamientosyCierres As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.EncabezamientosyCierres
        Get
            ' This property has no Implements clause, so it is not part of ICarpetasParrafos
            ' and callers going through that interface do not see it.
            Return IO.Path.Combine(Me.Raiz, "EncabezamientosyCierres")
        End Get
    End Property

    ''' <summary>
    ''' Obtiene la carpeta de la que se alimenta el buzón de fincas
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Fincas As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Fincas
        Get
            Return IO.Path.Combine(Me.Raiz, "Fincas")
        End Get
    End Property

    ''' <summary>
    ''' Obtiene la carpeta desde la que se alimenta el buzón de la fiscalidad de la escritura
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Fiscalidad As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Fiscalidad
        Get
            Return IO.Path.Combine(Me.Raiz, "Fiscal")
        End Get
    End Property

    ''' <summary>
    ''' Carpeta de la que se alimenta el buzón de inmuebles
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Inmuebles As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Inmuebles
        Get
            Return IO.Path.Combine(Me.Raiz, "Inmueble")
        End Get
    End Property

    ''' <summary>
    ''' Carpeta sobre la que se alimenta el buzón raiz de respuestas.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Respuestas As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Respuestas
        Get
            Return IO.Path.Combine(Me.Raiz, "Respuestas")
        End Get
    End Property

    ''' <summary>
    ''' Carpeta sobre la que se alimenta juegos de buzones raices para constituir grupos de buzón de otorgantes.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Partes As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Partes
        Get
            Return IO.Path.Combine(Me.Raiz, "Parte")
        End Get
    End Property

    ''' <summary>
    ''' Carpeta sobre la que se alimenta el buzón raiz de sociedades mercantiles
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Sociedades As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Sociedades
        Get
            Return IO.Path.Combine(Me.Raiz, "Sociedad")
        End Get
    End Property

    ''' <summary>
    ''' Carpeta sobre la que se alimenta el buzón de la titularidad de derechos objeto de contrato jurídico
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Titularidad As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasParrafos.Titularidad
        Get
            Return IO.Path.Combine(Me.Raiz, "Titular")
        End Get
    End Property

    ''' <summary>
    ''' Objeto de carpetas al que pertenece este objeto.
    ''' </summary>
    ''' <remarks></remarks>
    Friend _carpetasENotarnet As ClsCarpetasENotarnet
End Class
