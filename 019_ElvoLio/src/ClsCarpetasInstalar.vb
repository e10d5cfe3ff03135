' Builds the installation folder paths from the parent's Carpetas.RaizServidor, without reading or
' writing any setting. Raiz appends Instalar to that server root, and every other property is
' combined onto Raiz, so changing RaizServidor moves all of them together. Each property
' recomputes its path on every call. The ImportanciaCarpeta tags mark all of these paths
' GenerarError except DescargaLocal, which is marked Ignorar.
Imports System.Runtime.InteropServices
Imports System.IO

<ComClass(ClsCarpetasInstalar.ClassId, ClsCarpetasInstalar.InterfaceId, ClsCarpetasInstalar.EventsId)> _
Public Class ClsCarpetasInstalar

#Region "Construcción del ClassID"
    Public Const ClassId As String = "4ed4a222-d0b6-4b19-88f3-d1113b942cc8"
    Public Const InterfaceId As String = "4d8592b9-bdc0-4171-85cf-018a36dc8d5f"
    Public Const EventsId As String = "6361b505-fe9a-4fac-8711-133ed98ce164"
#End Region

#Region "Constructor y Destructor de Clase"
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub
#End Region

    Private _Parent As EnlaceNotarnet = Nothing


    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Raiz() As String
        Get
            ' Example: with RaizServidor set to C:\Srv, this returns C:\Srv\Instalar. If
            ' RaizServidor is empty, Path.Combine returns just Instalar, a relative path.
            Return IO.Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property CV() As String
        Get
            ' The Gestion, Textos and TextosInicio paths below repeat the Notarnet segment inside
            ' their own literals instead of building on CV.
            Return IO.Path.Combine(Me.Raiz, "Notarnet")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property DescargaLocal() As String
        Get
            Return IO.Path.Combine(Me.Raiz, "DescargaFTP")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Gestion() As String
        Get
            ' The second argument contains a backslash but is not rooted, so Path.Combine appends
            ' it. With the example root, the result is C:\Srv\Instalar\Notarnet\Gestion.
            Return IO.Path.Combine(Me.Raiz, "Notarnet\Gestion")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Textos() As String
        Get
            Return IO.Path.Combine(Me.Raiz, "Notarnet\Textos")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property TextosInicio() As String
        Get
            Return IO.Path.Combine(Me.Raiz, "Notarnet\Textos\Inicio")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Inis() As String
        Get
            ' Inis sits directly under Raiz, not under the Notarnet folder. With the example root,
            ' it is C:\Srv\Instalar\Inis.
            Return IO.Path.Combine(Me.Raiz, "Inis")
        End Get
    End Property

End Class
