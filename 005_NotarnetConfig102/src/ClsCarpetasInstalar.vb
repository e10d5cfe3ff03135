' Builds the installation folder paths from the parent's Carpetas.RaizServidor. None of these
' paths are stored in an ini; each is computed on every read. Raiz is RaizServidor plus
' "Instalar", and every other property is built on top of it. Changing RaizServidor therefore
' moves all of them together.
Option Explicit On 
Option Strict On

Imports System.Runtime.InteropServices

<ComClass(ClsCarpetasInstalar.ClassId, ClsCarpetasInstalar.InterfaceId, ClsCarpetasInstalar.EventsId)> _
Public Class ClsCarpetasInstalar

#Region "GUID de COM"
    Public Const ClassId As String = "69809bd5-01bd-455d-a0df-295fcc2467d2"
    Public Const InterfaceId As String = "b4445d49-b6b2-4ae8-a912-5871ecd487bf"
    Public Const EventsId As String = "7743f392-1d70-4153-a2be-906ca6a849a7"
#End Region

    Private _Parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub

    <ComVisibleAttribute(False)>
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public ReadOnly Property Raiz() As String
        Get
            ' For example, a RaizServidor of "D:\Srv" gives "D:\Srv\Instalar".
            Return System.IO.Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public ReadOnly Property CV() As String
        Get
            ' Gives Raiz\Notarnet, the folder that Gestion, Textos and TextosInicio nest under.
            Return System.IO.Path.Combine(Raiz, "Notarnet")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public ReadOnly Property DescargaLocal() As String
        Get
            Return System.IO.Path.Combine(Raiz, "DescargaFTP")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public ReadOnly Property Gestion() As String
        Get
            ' The embedded backslash places Gestion inside CV, giving
            ' "D:\Srv\Instalar\Notarnet\Gestion" for the example root.
            Return System.IO.Path.Combine(Raiz, "Notarnet\Gestion")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public ReadOnly Property Textos() As String
        Get
            Return System.IO.Path.Combine(Raiz, "Notarnet\Textos")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public ReadOnly Property TextosInicio() As String
        Get
            ' Nested one level below Textos.
            Return System.IO.Path.Combine(Raiz, "Notarnet\Textos\Inicio")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public ReadOnly Property Inis() As String
        Get
            ' Inis sits directly under Raiz, not under the Notarnet folder.
            Return System.IO.Path.Combine(Raiz, "Inis")
        End Get
    End Property

End Class
