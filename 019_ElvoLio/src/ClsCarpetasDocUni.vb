' Maps each DocUni folder to an entry in the DocUni settings, stored under a section and key that
' are fixed for each property. The getters and setters pass straight through to the store with no
' caching. The ImportanciaCarpeta attribute tags each property with GenerarError, GenerarAviso or
' Ignorar; these properties never read that tag themselves. Identidad is the only derived value.
' It falls back to an Identidad folder under Raiz, and saving that fallback means later reads take
' the stored path directly.
Imports System.Runtime.InteropServices
Imports System.IO

<ComClass(ClsCarpetasDocUni.ClassId, ClsCarpetasDocUni.InterfaceId, ClsCarpetasDocUni.EventsId)> _
Public Class ClsCarpetasDocUni

#Region "Construcción del ClassID"
    Public Const ClassId As String = "da58a001-2790-45f2-b72f-34934d30693e"
    Public Const InterfaceId As String = "d8a1416a-8e8a-41b4-bd45-e18ce4770f4f"
    Public Const EventsId As String = "fff53dce-fd08-47c5-96c0-9c6313c27bc9"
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

    ''' <summary>
    ''' The attribute only labels the property; it does not change what the getter returns.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Raiz() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Raiz", "RutaRaizDocUnidos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Raiz", "RutaRaizDocUnidos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property DocumentosUnidos() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaDocUnidos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaDocUnidos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Testimonios() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaTestimonios", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaTestimonios", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Polizas() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaPolizas", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaPolizas", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property ProtDigital() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property ProtocolosDesde() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolosDesdeCD", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolosDesdeCD", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property DocumentosAdjuntos() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Documentosadjuntos", "RutaDocAdjuntos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Documentosadjuntos", "RutaDocAdjuntos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property Identidad() As String
        Get
            ' Assignments are discarded, because the setter is empty, so this value is only ever
            ' found or derived here. Note that the getter itself can write to the settings store.
            Dim iStr As String

            iStr = InisNotarnet.DocUni.ReadEntry("Otros", "RutaIdentidad", "")
            ' A stored path is used only if the directory exists right now. A stale or empty entry
            ' falls through to the derivation below.
            If Directory.Exists(iStr) Then
                Return iStr
            End If

            ' Raiz is read through the parent's Carpetas.DocUni object rather than Me. If that
            ' root directory is missing, the result is an empty string and nothing is written.
            If Not Directory.Exists(_Parent.Carpetas.DocUni.Raiz) Then
                Return ""
            End If

            ' Example: with Raiz set to D:\DocUni, the candidate path is D:\DocUni\Identidad.
            iStr = IO.Path.Combine(_Parent.Carpetas.DocUni.Raiz, "Identidad")
            If Not Directory.Exists(iStr) Then
                Return ""
            End If

            ' The derived path is saved back, so the next read succeeds at the first Exists check.
            ' No write happens on either of the empty-result paths above.
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", iStr)
            Return iStr
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class
