''' <summary>
''' Exposes one set of imaging-control compatibility operations to COM clients under four interface
''' versions: IBelneTro.ClsControlesImaging and the IVelraNo 3.0.0, 3.0.1 and 3.0.2
''' IControlesImaging interfaces. Each versioned method converts its own version's
''' ControlImagingEnum with Converters.AsTargetType and calls the matching unversioned method in the
''' Methods region. That method converts again and delegates to the private
''' VelraNo.ClsControlesImaging instance in _obj. Every interface version on one object reaches the
''' same _obj, so a change made through one version is seen through the others. This class adds no
''' checks of its own and returns _obj's Boolean results and bCompatible values unchanged, so no
''' order of calls is required here.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsControlesImaging.ClassId, ClsControlesImaging.InterfaceId, ClsControlesImaging.EventsId)> _
Public Class ClsControlesImaging
    Implements IBelneTro.ClsControlesImaging
    Implements IVelraNo_3_0_0.IControlesImaging
    Implements IVelraNo_3_0_1.IControlesImaging
    Implements IVelraNo_3_0_2.IControlesImaging
    ''' <summary>
    ''' COM identity of the class. Changing these GUIDs breaks clients registered against them.
    ''' </summary>
    Public Const ClassId As String = _
          "65d1772e-d20d-4f68-bb92-92c5fa94503a"
    ''' <summary>
    ''' InterfaceId names the class interface that the ComClass attribute generates from the public
    ''' members. EventsId names the events interface, although this class declares no events.
    ''' </summary>
    Public Const InterfaceId As String = _
          "c200aa6e-df71-4ec8-ae56-5f38894d4120"
    Public Const EventsId As String = _
      "8bf8e63b-1e12-4fda-a77e-1f3ce59580d5"

    ''' <summary>
    ''' Each wrapper owns a separate shared-component instance, so any compatibility state kept by
    ''' _obj belongs to that instance only.
    ''' </summary>
    Private _obj As New VelraNo.ClsControlesImaging

#Region "IBelneTro.ClsControlesImaging"

    ''' <summary>
    ''' The AsTargetType overload that matches each versioned enum type maps it to
    ''' ControlImagingEnum. ActivarCompatibilidad then maps it again before calling _obj, so every
    ''' control value passes through two conversions.
    ''' </summary>
    Public Function ActivarCompatibilidad_2_0_1(ByVal control As IBelneTro.ControlImagingEnum) As Boolean Implements IBelneTro.ClsControlesImaging.ActivarCompatibilidad
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function ActivarCompatibilidadTodos_2_0_1() As Boolean Implements IBelneTro.ClsControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function
    Public Function DesactivarCompatibilidad_2_0_1(ByVal control As IBelneTro.ControlImagingEnum) As Boolean Implements IBelneTro.ClsControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function DesactivarCompatibilidadTodos_2_0_1() As Boolean Implements IBelneTro.ClsControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function
    ''' <summary>
    ''' bCompatible is ByRef at every layer, so the value _obj writes reaches the caller's own
    ''' variable.
    ''' </summary>
    Public Function EsCompatible_2_0_1(ByVal control As IBelneTro.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean Implements IBelneTro.ClsControlesImaging.EsCompatible
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function
    Public Function TodosCompatibles_2_0_1(ByRef bCompatible As Boolean) As Boolean Implements IBelneTro.ClsControlesImaging.TodosCompatibles
        Return TodosCompatibles(bCompatible)
    End Function

#End Region
#Region "IVelraNo_3_0_0.IControlesImaging"

    ''' <summary>
    ''' The 3.0.0 wrappers mirror the 2.0.1 set. Only the enum type differs, and overload resolution
    ''' selects the AsTargetType that accepts IVelraNo_3_0_0.ControlImagingEnum.
    ''' </summary>
    Public Function ActivarCompatibilidad_3_0_0(ByVal control As IVelraNo_3_0_0.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_0.IControlesImaging.ActivarCompatibilidad
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function DesactivarCompatibilidad_3_0_0(ByVal control As IVelraNo_3_0_0.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_0.IControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function EsCompatible_3_0_0(ByVal control As IVelraNo_3_0_0.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean Implements IVelraNo_3_0_0.IControlesImaging.EsCompatible
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function
    ''' <summary>
    ''' These methods appear in a different order than in the 2.0.1 region, but they bind by their
    ''' Implements clauses, not by position.
    ''' </summary>
    Public Function ActivarCompatibilidadTodos_3_0_0() As Boolean Implements IVelraNo_3_0_0.IControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function
    Public Function DesactivarCompatibilidadTodos_3_0_0() As Boolean Implements IVelraNo_3_0_0.IControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function
    Public Function TodosCompatibles_3_0_0(ByRef bCompatible As Boolean) As Boolean Implements IVelraNo_3_0_0.IControlesImaging.TodosCompatibles
        Return TodosCompatibles(bCompatible)
    End Function

#End Region
#Region "IVelraNo_3_0_1.IControlesImaging"

    ''' <summary>
    ''' The 3.0.1 region routes to the same unversioned methods as the other versions, so clients of
    ''' 3.0.1 and 2.0.1 holding one object share the state kept in _obj.
    ''' </summary>
    Public Function ActivarCompatibilidad_3_0_1(ByVal control As IVelraNo_3_0_1.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_1.IControlesImaging.ActivarCompatibilidad
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function DesactivarCompatibilidad_3_0_1(ByVal control As IVelraNo_3_0_1.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_1.IControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function EsCompatible_3_0_1(ByVal control As IVelraNo_3_0_1.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean Implements IVelraNo_3_0_1.IControlesImaging.EsCompatible
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function
    Public Function ActivarCompatibilidadTodos_3_0_1() As Boolean Implements IVelraNo_3_0_1.IControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function
    Public Function DesactivarCompatibilidadTodos_3_0_1() As Boolean Implements IVelraNo_3_0_1.IControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function
    Public Function TodosCompatibles_3_0_1(ByRef bCompatible As Boolean) As Boolean Implements IVelraNo_3_0_1.IControlesImaging.TodosCompatibles
        Return TodosCompatibles(bCompatible)
    End Function

#End Region

    ''' <summary>
    ''' COM creation needs a public parameterless constructor.
    ''' </summary>
    Public Sub New()
    End Sub

#Region "Methods"

    ''' <summary>
    ''' These unversioned methods take this project's ControlImagingEnum, and every versioned
    ''' wrapper calls them. Changing a signature here therefore affects all four interface versions
    ''' at once.
    ''' </summary>
    Public Function ActivarCompatibilidad(ByVal control As ControlImagingEnum) As Boolean
        ' This is the second conversion, from this project's ControlImagingEnum to the type _obj's
        ' method takes. Each call therefore runs one versioned conversion followed by this one.
        Return _obj.ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    ''' <summary>
    ''' Deactivation follows the same two-step path as activation, ending in _obj's
    ''' DesactivarCompatibilidad.
    ''' </summary>
    Public Function DesactivarCompatibilidad(ByVal control As ControlImagingEnum) As Boolean
        Return _obj.DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    ''' <summary>
    ''' The answer is written to bCompatible. The Boolean returned is _obj's own result and is kept
    ''' separate from it.
    ''' </summary>
    Public Function EsCompatible(ByVal control As ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        ' Whatever _obj writes to bCompatible flows back through the versioned wrapper to the COM
        ' caller.
        Return _obj.EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function
    ''' <summary>
    ''' Only Booleans cross this boundary, so no conversion is needed. The bCompatible value _obj
    ''' sets is passed back out unchanged.
    ''' </summary>
    Public Function TodosCompatibles(ByRef bCompatible As Boolean) As Boolean
        Return _obj.TodosCompatibles(bCompatible)
    End Function
    Public Function ActivarCompatibilidadTodos() As Boolean
        Return _obj.ActivarCompatibilidadTodos()
    End Function
    Public Function DesactivarCompatibilidadTodos() As Boolean
        Return _obj.DesactivarCompatibilidadTodos()
    End Function

#End Region
#Region "IVelraNo_3_0_2.IControlesImaging"

    ''' <summary>
    ''' The 3.0.2 wrappers follow the same pattern, including the two-step enum conversion.
    ''' </summary>
    Public Function ActivarCompatibilidad_3_0_2(ByVal control As IVelraNo_3_0_2.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_2.IControlesImaging.ActivarCompatibilidad
        ' The versioned enum is converted here, and ActivarCompatibilidad converts it again before
        ' calling _obj.
        Return ActivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    Public Function DesactivarCompatibilidad_3_0_2(ByVal control As IVelraNo_3_0_2.ControlImagingEnum) As Boolean Implements IVelraNo_3_0_2.IControlesImaging.DesactivarCompatibilidad
        Return DesactivarCompatibilidad(Converters.AsTargetType(control))
    End Function
    ''' <summary>
    ''' As in the earlier versions, EsCompatible's return value and bCompatible carry separate
    ''' results from _obj.
    ''' </summary>
    Public Function EsCompatible_3_0_2(ByVal control As IVelraNo_3_0_2.ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean Implements IVelraNo_3_0_2.IControlesImaging.EsCompatible
        Return EsCompatible(Converters.AsTargetType(control), bCompatible)
    End Function
    Public Function ActivarCompatibilidadTodos_3_0_2() As Boolean Implements IVelraNo_3_0_2.IControlesImaging.ActivarCompatibilidadTodos
        Return ActivarCompatibilidadTodos()
    End Function
    Public Function DesactivarCompatibilidadTodos_3_0_2() As Boolean Implements IVelraNo_3_0_2.IControlesImaging.DesactivarCompatibilidadTodos
        Return DesactivarCompatibilidadTodos()
    End Function
    Public Function TodosCompatibles_3_0_2(ByRef bCompatible As Boolean) As Boolean Implements IVelraNo_3_0_2.IControlesImaging.TodosCompatibles
        Return TodosCompatibles(bCompatible)
    End Function

#End Region

End Class
