' Declares the entry object that hands out the rest of the configuration. It exposes folders,
' files, notaries, printers, database access through ConInfo, index data, images and print
' counters, each as a read-only property. DirectorioRaizConf and TituloVentana are the only
' settable properties, and AbrirConfDirectorios is the only method.
Imports IBelneTro
Imports System.Runtime.InteropServices


<Guid("48CFE4D9-BCFC-40B5-9BD2-6613F442DD87")> _
Public Interface IEnlaceLorvivex

    ReadOnly Property AssemblyName() As String
    ReadOnly Property Nombre() As String
    ReadOnly Property Version() As String
    ReadOnly Property Path() As String
    Property DirectorioRaizConf() As String
    Property TituloVentana() As String
    ''' <summary>
    ''' Carpetas returns the tagged folder catalogue declared in ICarpetasELorvivex.
    ''' </summary>
    ReadOnly Property Carpetas() As ICarpetasELorvivex

    ReadOnly Property Archivos() As IArchivos
    ReadOnly Property Otros() As IOtrosENotarnet
    ReadOnly Property Notarios() As INotarios
    ReadOnly Property Notaria() As INotaria
    ReadOnly Property Impresoras() As IImpresoras
    ReadOnly Property Campos() As Textos.ICampos
    ReadOnly Property ImpExp() As IImpExp
    ReadOnly Property Verificaciones() As IVerificaciones

    ReadOnly Property ActiveX() As IActiveX

    ReadOnly Property OVC() As IOVC
    ReadOnly Property CV() As ICV

    ReadOnly Property ConInfo() As IConInfo

    ReadOnly Property IndiceUnico() As IIndiceUnico
    ReadOnly Property Imagenes() As IImagenes
    ReadOnly Property ContadoresImpresion() As IContadoresImpresion
    ''' <summary>
    ''' A Sub, so it returns nothing the caller could check.
    ''' </summary>
    Sub AbrirConfDirectorios()

End Interface
