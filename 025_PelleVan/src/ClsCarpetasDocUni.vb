Option Compare Text

''' <summary>
''' Folders of the joined documents, kept in DOCUNI.ini. The identity folder is shared with the
''' scanning module's options server (NotarnetEscanDI.ClsOpciones) where that is installed.
''' </summary>
Public Class ClsCarpetasDocUni

    ''' <summary>
    ''' Every folder below is read from and written to the DocUni settings through this object, with
    ''' no caching, so each read sees the current stored value.
    ''' </summary>
    Private _inisNotarnet As ClsInisNotarnet = Nothing

    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        _inisNotarnet = inisNotarnet
    End Sub

    ''' <summary>
    ''' Where a folder check reads this attribute by reflection, GenerarError sends an empty or
    ''' missing Raiz to the error list; GenerarAviso below sends a folder to the warning list.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Raiz() As String
        Get
            ' A missing entry yields "", which the folder check reports as not configured rather
            ' than as not existing.
            Return _inisNotarnet.DocUni.ReadEntry("Raiz", "RutaRaizDocUnidos", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Raiz", "RutaRaizDocUnidos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property DocumentosUnidos() As String
        Get
            Return _inisNotarnet.DocUni.ReadEntry("Otros", "RutaDocUnidos", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Otros", "RutaDocUnidos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Testimonios() As String
        Get
            Return _inisNotarnet.DocUni.ReadEntry("Otros", "RutaTestimonios", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Otros", "RutaTestimonios", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Polizas() As String
        Get
            Return _inisNotarnet.DocUni.ReadEntry("Otros", "RutaPolizas", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Otros", "RutaPolizas", value)
        End Set
    End Property

    ''' <summary>Images of the second copies (CarpetasSegundasCopias.Imagenes).</summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property SegundasCopias() As String
        Get
            Return _inisNotarnet.DocUni.ReadEntry("Otros", "RutaSegundasCopias", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Otros", "RutaSegundasCopias", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property ProtDigital() As String
        Get
            Return _inisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolos", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolos", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property ProtocolosDesde() As String
        Get
            Return _inisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolosDesdeCD", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolosDesdeCD", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property DocumentosAdjuntos() As String
        Get
            ' This setting sits in its own Documentosadjuntos section, unlike the Otros entries
            ' around it.
            Return _inisNotarnet.DocUni.ReadEntry("Documentosadjuntos", "RutaDocAdjuntos", "")
        End Get
        Set(ByVal value As String)
            _inisNotarnet.DocUni.WriteEntry("Documentosadjuntos", "RutaDocAdjuntos", value)
        End Set
    End Property

    ''' <summary>
    ''' The stored folder. Where the scanning module is installed the two are kept equal: an empty
    ''' setting takes the module's folder, else the module is given the setting.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property Identidad() As String
        Get
            ' Trimmed, so a value of only spaces counts as empty and lets the module's folder fill
            ' it.
            Dim valEnif As String = _inisNotarnet.DocUni.ReadEntry("Otros", "RutaIdentidad", "").Trim()
            ' A new options object is created on every read.
            Dim oOpciones As Object = OpcionesEscan()
            If oOpciones Is Nothing Then Return valEnif
            Try
                Dim valModuloEscan As String = CStr(oOpciones.GetCarpetaImagenesNtn).Trim()
                ' An empty setting adopts the module's folder and writes it back, unless the
                ' module's folder is empty too, in which case nothing is written and "" is
                ' returned.
                If valEnif = "" Then
                    valEnif = valModuloEscan
                    If valEnif <> "" Then _inisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", valEnif)
                ElseIf valEnif <> valModuloEscan Then
                    oOpciones.SetCarpetaImagenesNtn(valEnif)
                End If
            Catch ex As Exception
            End Try
            Return valEnif
        End Get
        Set(ByVal value As String)
            ' The setting is written before the module is touched, so a module failure never
            ' undoes it.
            _inisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", value)
            Try
                Dim oOpciones As Object = OpcionesEscan()
                If oOpciones IsNot Nothing Then oOpciones.SetCarpetaImagenesNtn(value)
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>True when the scanning module's options server is installed.</summary>
    Public ReadOnly Property Identidad_SoloLectura() As Boolean
        Get
            ' Found by trying to create the object, so each read pays the cost of a creation
            ' attempt.
            Return OpcionesEscan() IsNot Nothing
        End Get
    End Property

    Private Shared Function OpcionesEscan() As Object
        Try
            ' CreateObject throws when the class is not registered, which is turned into Nothing
            ' and read by callers as not installed.
            Return Interaction.CreateObject("NotarnetEscanDI.ClsOpciones")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
