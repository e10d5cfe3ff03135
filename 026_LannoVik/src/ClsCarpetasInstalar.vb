''' <summary>
''' Derives installation folder paths from the parent's server root and stores nothing in settings:
''' Raiz is RaizServidor plus Instalar, and every other property combines Raiz with a fixed relative
''' path, so changing the server root moves all of them. For a server root of C:\Root, Gestion
''' resolves to C:\Root\Instalar\Notarnet\Gestion. All the paths are read-only and recomputed on
''' each access.
''' </summary>
<ComClass(ClsCarpetasInstalar.ClassId, ClsCarpetasInstalar.InterfaceId, ClsCarpetasInstalar.EventsId)> _
Public Class ClsCarpetasInstalar

    Public Const ClassId As String = "BFB0929C-A5A1-4A9A-8E81-DACC95EEFCAD"
    Public Const InterfaceId As String = "41352E7F-B1D9-4F13-908F-F69B16BF7A20"
    Public Const EventsId As String = "76BE28AB-08EA-46E8-8E17-E7D7E2A4D948"

    Private _Parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property


    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Raiz() As String
        Get
            ' Path.Combine with an empty server root yields the relative path Instalar rather than
            ' failing.
            Return IO.Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property CV() As String
        Get
            Return IO.Path.Combine(Raiz, "Notarnet")
        End Get
    End Property

    ''' <summary>
    ''' DescargaLocal is the only path here tagged Ignorar; the rest are GenerarError.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property DescargaLocal() As String
        Get
            Return IO.Path.Combine(Raiz, "DescargaFTP")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Gestion() As String
        Get
            ' The second argument carries its own backslash, so Gestion, Textos and TextosInicio
            ' nest under the same Notarnet folder that CV returns.
            Return IO.Path.Combine(Raiz, "Notarnet\Gestion")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Textos() As String
        Get
            Return IO.Path.Combine(Raiz, "Notarnet\Textos")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property TextosInicio() As String
        Get
            Return IO.Path.Combine(Raiz, "Notarnet\Textos\Inicio")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Inis() As String
        Get
            Return IO.Path.Combine(Raiz, "Inis")
        End Get
    End Property


End Class
