' Exposes the folder paths for joined documents, testimonies, policies, protocols and attached
' documents that are kept in the DocUni ini. Most properties simply pass reads and writes through
' to a fixed section and key. Each property is tagged with an ImportanciaCarpeta level that marks
' it as an error, a warning or ignorable. Identidad is the exception: it uses the stored path if
' that folder exists, otherwise it falls back to an "Identidad" subfolder under Raiz. When the
' fallback folder exists, it is saved to the ini.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

<ComClass(ClsCarpetasDocUni.ClassId, ClsCarpetasDocUni.InterfaceId, ClsCarpetasDocUni.EventsId)> _
Public Class ClsCarpetasDocUni

#Region "GUID de COM"
    Public Const ClassId As String = "21e5d2cd-da90-4020-ac6f-3a529bbf73f5"
    Public Const InterfaceId As String = "3b5c1ab2-04f1-4e02-ab73-1bdf3042af6b"
    Public Const EventsId As String = "f62f5516-d5ba-4d41-a3f0-00351859c87e"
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

    ''' <summary>
    ''' Raiz is the only property here tagged GenerarError; the rest are GenerarAviso or Ignorar.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public Property Raiz() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Raiz", "RutaRaizDocUnidos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Raiz", "RutaRaizDocUnidos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public Property DocumentosUnidos() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaDocUnidos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaDocUnidos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public Property Testimonios() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaTestimonios", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaTestimonios", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public Property Polizas() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaPolizas", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaPolizas", value)
        End Set
    End Property
    
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public Property ProtDigital() As String
        Get
            ' The property name differs from its key: ProtDigital is stored under RutaProtocolos
            ' in the "Otros" section.
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public Property ProtocolosDesde() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolosDesdeCD", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolosDesdeCD", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public Property DocumentosAdjuntos() As String
        Get
            ' This key sits in its own "Documentosadjuntos" section rather than in "Otros".
            Return InisNotarnet.DocUni.ReadEntry("Documentosadjuntos", "RutaDocAdjuntos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Documentosadjuntos", "RutaDocAdjuntos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public Property Identidad() As String
        Get
            Dim path As String = InisNotarnet.DocUni.ReadEntry("Otros", "RutaIdentidad", "")
            ' A stored path is returned only if that folder exists; an empty or stale value falls
            ' through to the fallback below.
            If System.IO.Directory.Exists(path) Then
                Return path
            End If
            ' Raiz is read through the parent's Carpetas.DocUni; if that folder does not exist,
            ' the result is "".
            If Not System.IO.Directory.Exists(_Parent.Carpetas.DocUni.Raiz) Then
                Return ""
            End If
            ' With Raiz set to "D:\Docs", the fallback folder is "D:\Docs\Identidad", and it is
            ' used only if it already exists.
            path = System.IO.Path.Combine(_Parent.Carpetas.DocUni.Raiz, "Identidad")
            If Not System.IO.Directory.Exists(path) Then
                Return ""
            End If
            ' Saving the found folder lets the next read take the first branch and skip the
            ' fallback.
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", path)
            Return path
        End Get
        Set(ByVal value As String)

        End Set
    End Property


End Class
