''' <summary>
''' Exposes the string settings of a PelleVan.ClsVerificaciones to COM clients, under the GUIDs
''' below. The object given to the constructor is kept in _obj. Each property getter reads from it
''' and each setter writes to it directly, so the wrapper keeps no state of its own.
''' </summary>
<ComClass(Verificaciones.ClassId, Verificaciones.InterfaceId, Verificaciones.EventsId)> _
Public Class Verificaciones

    Public Const ClassId As String = "681534b6-254f-47a5-bd38-0bc607863879"
    Public Const InterfaceId As String = "d772b5da-33a6-412d-84bd-29233a1f87bb"
    Public Const EventsId As String = "f48fdad9-7fb4-4dae-9b7a-10dcd74eaf1f"

    Dim _obj As PelleVan.ClsVerificaciones

    ''' <summary>
    ''' Takes the inner object without checking for Nothing. Every property dereferences _obj, so a
    ''' Nothing argument surfaces as a NullReferenceException on first use.
    ''' </summary>
    Sub New(ByVal obj As PelleVan.ClsVerificaciones)
        Me._obj = obj
    End Sub


    ''' <summary>
    ''' These dates are typed as String, not Date. The wrapper neither parses nor validates them, so
    ''' callers and the inner object must agree on the text format stored.
    ''' </summary>
    Public Property FechaCopiaSeguridadInis() As String
        Get
            Return Me._obj.FechaCopiaSeguridadInis
        End Get
        Set(ByVal Value As String)
            Me._obj.FechaCopiaSeguridadInis = Value
        End Set
    End Property

    Public Property FechaOvcNotarnet() As String
        Get
            Return Me._obj.FechaOvcNotarnet
        End Get
        Set(ByVal Value As String)
            Me._obj.FechaOvcNotarnet = Value
        End Set
    End Property

    Public Property FechaRegistroActiveX() As String
        Get
            Return Me._obj.FechaRegistroActiveX
        End Get
        Set(ByVal Value As String)
            Me._obj.FechaRegistroActiveX = Value
        End Set
    End Property

    Public Property FechaRevisarAutonumericos() As String
        Get
            Return Me._obj.FechaRevisarAutonumericos
        End Get
        Set(ByVal Value As String)
            Me._obj.FechaRevisarAutonumericos = Value
        End Set
    End Property

    Public Property FechaRevisarClavesIndices() As String
        Get
            Return Me._obj.FechaRevisarClavesIndices
        End Get
        Set(ByVal Value As String)
            Me._obj.FechaRevisarClavesIndices = Value
        End Set
    End Property

    Public Property FechaUrlCodigosPostales() As String
        Get
            Return Me._obj.FechaUrlCodigosPostales
        End Get
        Set(ByVal Value As String)
            Me._obj.FechaUrlCodigosPostales = Value
        End Set
    End Property

End Class
