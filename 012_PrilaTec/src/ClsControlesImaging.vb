''' <summary>
''' Exposes to COM one class that turns compatibility on or off for a single imaging control or for
''' all of them, and reports whether one control or all of them are compatible. Each call is
''' forwarded to the public 3.0 methods, whichever interface version it arrives through, and only
''' those methods touch the single inner _obj. Version-specific enum values are first converted by
''' Converters.AsTargetType into ControlImagingEnum and then converted again for _obj, so supporting
''' a new enum value means covering both conversions. Return values and the ByRef bCompatible flag
''' come back from _obj unchanged.
''' </summary>
<ComClass(ClsControlesImaging.ClassId, ClsControlesImaging.InterfaceId, ClsControlesImaging.EventsId)>
Public Class ClsControlesImaging
    Implements IBelneTro.ClsControlesImaging
    Implements IVelraNo_3_0_0.IControlesImaging
    Implements IVelraNo_3_0_1.IControlesImaging
    Implements IVelraNo_3_0_2.IControlesImaging

    ''' <summary>
    ''' Created together with each instance and never replaced, so every interface used on the same
    ''' object reaches the same inner instance.
    ''' </summary>
    Private _obj As New VelraNo.ClsControlesImaging

#Region "Compatibilidad 2.0.1"
    ''' <summary>
    ''' These are the identities the ComClass attribute gives this class, its interface and its
    ''' events. Changing any of them gives the class a new COM identity, so clients bound to the old
    ''' values would no longer find it.
    ''' </summary>
    Public Const ClassId As String = "a30cba8a-3988-40d5-a857-cb010ae1d20e"
    Public Const EventsId As String = "6202be1f-c34f-4e46-b38b-92981eabe4ea"
    Public Const InterfaceId As String = "a26d796a-5ab9-4538-8804-196e2d028843"

    ''' <summary>
    ''' The 2.0.1 enum is converted here and again inside ActivarCompatibilidad, so a value reaches
    ''' _obj only after passing through both conversions.
    ''' </summary>
    Public Function ActivarCompatibilidad_2_0_1(control As IBelneTro.ControlImagingEnum) As Boolean Implements IBelneTro.ClsControlesImaging.ActivarCompatibilidad
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    Public Function ActivarCompatibilidadTodos_2_0_1() As Boolean Implements IBelneTro.ClsControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function

    Public Function DesactivarCompatibilidad_2_0_1(control As IBelneTro.ControlImagingEnum) As Boolean Implements IBelneTro.ClsControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    Public Function DesactivarCompatibilidadTodos_2_0_1() As Boolean Implements IBelneTro.ClsControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function

    ''' <summary>
    ''' bCompatible is ByRef at every layer down to _obj, so the value written there lands in the
    ''' caller's variable. This method has no Implements clause, so callers reach it as a public
    ''' member of the class rather than through IBelneTro.ClsControlesImaging.
    ''' </summary>
    Public Function EsCompatible_2_0_1(control As IBelneTro.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function

    Public Function TodosCompatibles_2_0_1(ByRef bCompatible As Boolean) As Boolean
        Return TodosCompatibles(bCompatible)
    End Function
#End Region

#Region "Compatibilidad 3.0"
    ''' <summary>
    ''' Only this region calls _obj. Every versioned method below funnels into one of these six, so
    ''' changes in behaviour belong here.
    ''' </summary>
    Public Function ActivarCompatibilidad(control As ControlImagingEnum) As Boolean
        Return _obj.ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function DesactivarCompatibilidad(control As ControlImagingEnum) As Boolean
        Return _obj.DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    ''' <summary>
    ''' Both the returned Boolean and bCompatible come straight from _obj; nothing here interprets
    ''' them or supplies defaults.
    ''' </summary>
    Public Function EsCompatible(control As ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        Return _obj.EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function
    Public Function TodosCompatibles(ByRef bCompatible As Boolean) As Boolean
        Return _obj.TodosCompatibles(bCompatible)
    End Function
    ''' <summary>
    ''' The all-controls variants take no enum, so no conversion is involved.
    ''' </summary>
    Public Function ActivarCompatibilidadTodos() As Boolean
        Return _obj.ActivarCompatibilidadTodos()
    End Function
    Public Function DesactivarCompatibilidadTodos() As Boolean
        Return _obj.DesactivarCompatibilidadTodos()
    End Function
#End Region


#Region "IVelraNo_3_0_0.IControlesImaging"
    ''' <summary>
    ''' This is the same mapping as the 2.0.1 region with a different source enum type; the overload
    ''' of Converters.AsTargetType is chosen by the argument's declared type.
    ''' </summary>
    Public Function ActivarCompatibilidad_3_0_0(control As IVelraNo_3_0_0.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_0.IControlesImaging.ActivarCompatibilidad
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    Public Function DesactivarCompatibilidad_3_0_0(control As IVelraNo_3_0_0.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_0.IControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    ''' <summary>
    ''' Like EsCompatible_2_0_1, this method has no Implements clause, so callers reach it only as a
    ''' public member of this class.
    ''' </summary>
    Public Function EsCompatible_3_0_0(control As IVelraNo_3_0_0.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function

    Public Function ActivarCompatibilidadTodos_3_0_0() As Boolean Implements IVelraNo_3_0_0.IControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function

    Public Function DesactivarCompatibilidadTodos_3_0_0() As Boolean Implements IVelraNo_3_0_0.IControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function

    Public Function TodosCompatibles_3_0_0(ByRef bCompatible As Boolean) As Boolean
        Return TodosCompatibles(bCompatible)
    End Function
#End Region

#Region "IVelraNo_3_0_1.IControlesImaging"

    ''' <summary>
    ''' This region is identical to the 3.0.0 region apart from the enum type. Keep the three
    ''' versioned regions in step whenever a 3.0 method changes signature.
    ''' </summary>
    Public Function ActivarCompatibilidad_3_0_1(control As IVelraNo_3_0_1.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_1.IControlesImaging.ActivarCompatibilidad
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    Public Function DesactivarCompatibilidad_3_0_1(control As IVelraNo_3_0_1.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_1.IControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    Public Function EsCompatible_3_0_1(control As IVelraNo_3_0_1.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function

    Public Function ActivarCompatibilidadTodos_3_0_1() As Boolean Implements IVelraNo_3_0_1.IControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function

    Public Function DesactivarCompatibilidadTodos_3_0_1() As Boolean Implements IVelraNo_3_0_1.IControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function

    Public Function TodosCompatibles_3_0_1(ByRef bCompatible As Boolean) As Boolean
        Return TodosCompatibles(bCompatible)
    End Function

#End Region

#Region "IVelraNo_3_0_2.IControlesImaging"
    ''' <summary>
    ''' The 3.0.2 mapping follows the same path: convert the enum, call the 3.0 method, and return
    ''' its result unchanged.
    ''' </summary>
    Public Function ActivarCompatibilidad_3_0_2(control As IVelraNo_3_0_2.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_2.IControlesImaging.ActivarCompatibilidad
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    Public Function DesactivarCompatibilidad_3_0_2(control As IVelraNo_3_0_2.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_2.IControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function

    Public Function EsCompatible_3_0_2(control As IVelraNo_3_0_2.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function

    Public Function ActivarCompatibilidadTodos_3_0_2() As Boolean Implements IVelraNo_3_0_2.IControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function

    Public Function DesactivarCompatibilidadTodos_3_0_2() As Boolean Implements IVelraNo_3_0_2.IControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function

    Public Function TodosCompatibles_3_0_2(ByRef bCompatible As Boolean) As Boolean
        Return TodosCompatibles(bCompatible)
    End Function
#End Region

End Class
