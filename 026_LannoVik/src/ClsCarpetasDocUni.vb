''' <summary>
''' Exposes the document folder locations kept in the DocUni settings file as string properties,
''' each reading and writing a fixed section and key, with an empty string when the key is missing.
''' Every access goes through the parent's InisNotarnet, so nothing is cached here and a write is
''' seen by the next read. Each property carries an ImportanciaCarpeta level. Identidad is the one
''' getter that checks the disk, and it can write a derived path back to the file.
''' </summary>
<ComClass(ClsCarpetasDocUni.ClassId, ClsCarpetasDocUni.InterfaceId, ClsCarpetasDocUni.EventsId)> _
Public Class ClsCarpetasDocUni

    Public Const ClassId As String = "3407D119-BA97-4A13-A0DE-70A15F0340D0"
    Public Const InterfaceId As String = "18AF1676-4870-4D50-A2F2-8ED3F27D1FA8"
    Public Const EventsId As String = "4E4FA1A4-2364-42E7-9CFB-EF149A23875C"

    Private _Parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub
    ''' <summary>
    ''' ComVisible(False) keeps this accessor out of the COM interface even though the class itself
    ''' is exposed.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Raiz is the only folder here tagged GenerarError; it is also the base from which Identidad
    ''' derives its fallback path.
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
            ' This key lives in the Documentosadjuntos section, not in Otros like the other
            ' document folders.
            Return InisNotarnet.DocUni.ReadEntry("Documentosadjuntos", "RutaDocAdjuntos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Documentosadjuntos", "RutaDocAdjuntos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property Identidad() As String
        Get
            Dim str As String
            Dim tmp As String
            ' An empty or stale stored path fails Directory.Exists and falls through to the
            ' derived path.
            str = InisNotarnet.DocUni.ReadEntry("Otros", "RutaIdentidad", "")
            If IO.Directory.Exists(str) Then
                Return str
            Else
                ' The fallback takes Raiz through the parent's Carpetas.DocUni rather than from
                ' this instance; if that root or its Identidad subfolder does not exist, the
                ' getter returns an empty string and stores nothing.
                If Not IO.Directory.Exists(_Parent.Carpetas.DocUni.Raiz) Then
                    Return ""
                End If
                tmp = IO.Path.Combine(_Parent.Carpetas.DocUni.Raiz, "Identidad")
                If Not IO.Directory.Exists(tmp) Then
                    Return ""
                End If
                ' Persisting the derived path makes the next read take the first branch; for a
                ' root of D:\DocUni the stored value is D:\DocUni\Identidad.
                InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", tmp)
                Return tmp
            End If
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
