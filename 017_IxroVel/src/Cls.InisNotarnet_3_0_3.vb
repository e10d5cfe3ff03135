' Exposes a fixed set of configuration objects from a wrapped ClsInisNotarnet to COM clients.
' Every property reads the same-named member of the inner object and passes it through
' CastCacheHelper.CastCache before returning it. All of them return the public Ini type, except
' Notarnet, which returns NotarnetIni. The wrapper holds no state beyond the inner object, and it
' never writes back.
Imports PelleVan

''' <summary>
''' COM clients bind to these three GUIDs. Changing any of them breaks existing registrations and
''' early-bound callers.
''' </summary>
<ComClass(InisNotarnet.ClassId, InisNotarnet.InterfaceId, InisNotarnet.EventsId)> _
Public Class InisNotarnet

#Region "COM GUIDs"
    Public Const ClassId As String = "4f737304-2db9-4305-867c-0b7c1c89e408"
    Public Const InterfaceId As String = "7103d7df-ea89-4a4e-bdea-d05c6bf72d88"
    Public Const EventsId As String = "b9ae619e-fab3-4edc-a364-087aacc3cc30"
#End Region

    ''' <summary>
    ''' Every property reads from this single inner object. It is set only by a constructor and
    ''' never replaced, so all calls on one wrapper see the same underlying configuration set.
    ''' </summary>
    Private _obj As ClsInisNotarnet

    ''' <summary>
    ''' A COM client can only create this class directly through a public parameterless constructor.
    ''' This one builds its own ClsInisNotarnet so the wrapper is usable without any .NET caller
    ''' supplying one.
    ''' </summary>
    Public Sub New()
        _obj = New ClsInisNotarnet
    End Sub

    ''' <summary>
    ''' Lets .NET code expose an existing ClsInisNotarnet. Nothing is checked here, so a Nothing
    ''' argument only fails later, when a property first dereferences _obj.
    ''' </summary>
    Public Sub New(ByVal obj As ClsInisNotarnet)
        _obj = obj
    End Sub

    ' PROPERTIES

    Public ReadOnly Property CompVent() As Ini
        Get
            ' Each getter follows this pattern: it reads the inner member on every access and runs
            ' it through CastCacheHelper.CastCache. Whatever that call returns, or throws, reaches
            ' the caller unchanged.
            CompVent = CastCacheHelper.CastCache(_obj.CompVent)
        End Get
    End Property

    Public ReadOnly Property ConfGeneral() As Ini
        Get
            ConfGeneral = CastCacheHelper.CastCache(_obj.ConfGeneral)
        End Get
    End Property

    Public ReadOnly Property ConfLocal() As Ini
        Get
            ConfLocal = CastCacheHelper.CastCache(_obj.ConfLocal)
        End Get
    End Property

    Public ReadOnly Property Contadores() As Ini
        Get
            Contadores = CastCacheHelper.CastCache(_obj.Contadores)
        End Get
    End Property

    Public ReadOnly Property DecHer() As Ini
        Get
            DecHer = CastCacheHelper.CastCache(_obj.DecHer)
        End Get
    End Property

    Public ReadOnly Property DocUni() As Ini
        Get
            DocUni = CastCacheHelper.CastCache(_obj.DocUni)
        End Get
    End Property

    Public ReadOnly Property Escrit() As Ini
        Get
            Escrit = CastCacheHelper.CastCache(_obj.Escrit)
        End Get
    End Property

    Public ReadOnly Property Fax() As Ini
        Get
            Fax = CastCacheHelper.CastCache(_obj.Fax)
        End Get
    End Property

    Public ReadOnly Property Legitimaciones() As Ini
        Get
            Legitimaciones = CastCacheHelper.CastCache(_obj.Legitimaciones)
        End Get
    End Property

    Public ReadOnly Property ListaCausasComunicacion() As Ini
        Get
            ListaCausasComunicacion = CastCacheHelper.CastCache(_obj.ListaCausasComunicacion)
        End Get
    End Property

    Public ReadOnly Property Listamar() As Ini
        Get
            Listamar = CastCacheHelper.CastCache(_obj.Listamar)
        End Get
    End Property

    Public ReadOnly Property M198() As Ini
        Get
            M198 = CastCacheHelper.CastCache(_obj.M198)
        End Get
    End Property

    Public ReadOnly Property NiuServidor() As Ini
        Get
            NiuServidor = CastCacheHelper.CastCache(_obj.NiuServidor)
        End Get
    End Property

    Public ReadOnly Property Notarhis() As Ini
        Get
            Notarhis = CastCacheHelper.CastCache(_obj.Notarhis)
        End Get
    End Property

    Public ReadOnly Property Notaria() As Ini
        Get
            Notaria = CastCacheHelper.CastCache(_obj.Notaria)
        End Get
    End Property

    Public ReadOnly Property Notarnet() As NotarnetIni
        Get
            ' This is the one property whose return type is NotarnetIni rather than Ini. Code that
            ' treats all of these properties alike must allow for that difference.
            Notarnet = CastCacheHelper.CastCache(_obj.Notarnet)
        End Get
    End Property

    Public ReadOnly Property Notaruta() As Ini
        Get
            Notaruta = CastCacheHelper.CastCache(_obj.Notaruta)
        End Get
    End Property

    Public ReadOnly Property NtnGarmeVia() As Ini
        Get
            NtnGarmeVia = CastCacheHelper.CastCache(_obj.NtnGarmeVia)
        End Get
    End Property

    Public ReadOnly Property Objetos() As Ini
        Get
            Objetos = CastCacheHelper.CastCache(_obj.Objetos)
        End Get
    End Property

    Public ReadOnly Property OPER() As Ini
        Get
            OPER = CastCacheHelper.CastCache(_obj.OPER)
        End Get
    End Property

    Public ReadOnly Property Otorgant() As Ini
        Get
            Otorgant = CastCacheHelper.CastCache(_obj.Otorgant)
        End Get
    End Property

    Public ReadOnly Property Prestamo() As Ini
        Get
            Prestamo = CastCacheHelper.CastCache(_obj.Prestamo)
        End Get
    End Property

    Public ReadOnly Property Represen() As Ini
        Get
            Represen = CastCacheHelper.CastCache(_obj.Represen)
        End Get
    End Property

    Public ReadOnly Property Serie() As Ini
        Get
            Serie = CastCacheHelper.CastCache(_obj.Serie)
        End Get
    End Property

    Public ReadOnly Property Sociedad() As Ini
        Get
            Sociedad = CastCacheHelper.CastCache(_obj.Sociedad)
        End Get
    End Property

    Public ReadOnly Property Testam() As Ini
        Get
            Testam = CastCacheHelper.CastCache(_obj.Testam)
        End Get
    End Property

End Class
