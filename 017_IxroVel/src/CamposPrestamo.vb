Imports System.Collections

''' <summary>
''' Exposes the loan's text fields to COM clients. The three GUIDs below identify the class, its
''' interface and its event interface to COM. Registered clients keep working only while these stay
''' unchanged. Changing any of them means registering the assembly again and rebuilding early-bound
''' clients.
''' </summary>
<ComClass(CamposPrestamo.ClassId, CamposPrestamo.InterfaceId, CamposPrestamo.EventsId)> _
Public Class CamposPrestamo
    Implements IEnumerable

    ''' <summary>
    ''' Identifier of the coclass. It must stay the same from one build to the next.
    ''' </summary>
    Public Const ClassId As String = "8fc92aa8-fe46-4239-aacc-628cfc8ebca8"
    ''' <summary>
    ''' ComClass builds the class interface from the public members declared below and tags it with
    ''' InterfaceId, so this is the identifier early-bound clients were compiled against. Adding,
    ''' removing or changing a member changes that interface's shape while the identifier stays the
    ''' same.
    ''' </summary>
    Public Const InterfaceId As String = "3415ff49-1f62-4d1b-bdf5-b48b5b155f8f"
    ''' <summary>
    ''' EventsId tags the source interface that ComClass pairs with the class. No Event is declared
    ''' in this class, so that interface carries no members, and a client that sinks it receives no
    ''' callbacks.
    ''' </summary>
    Public Const EventsId As String = "bac6626d-4448-450a-b999-aac5adba22cc"

    ''' <summary>
    ''' Every member delegates to this object. The wrapper holds no field values or settings of its
    ''' own, so two wrappers over the same instance always show the same data.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposPrestamo

    ''' <summary>
    ''' The only constructor takes an argument, so COM clients cannot create this class themselves;
    ''' they receive instances built by .NET code. The argument is not checked. Passing Nothing is
    ''' accepted here, and every later member access then throws NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposPrestamo)
        ' The reference is kept exactly as given, and _obj is assigned nowhere else. A wrapper
        ' therefore stays bound to this one inner object for its whole life and cannot be pointed
        ' at another loan afterwards.
        _obj = obj
    End Sub

    ''' <summary>
    ''' Each field property hands the inner field to CastCacheHelper.CastCache, so callers get a
    ''' CampoTextos rather than the inner field object. COM clients reach these members by name, and
    ''' early-bound clients also by their position in the generated interface. Renaming, removing or
    ''' reordering members therefore breaks existing callers, and new ones are best added at the
    ''' end.
    ''' </summary>
    Public ReadOnly Property AEDE_Basica() As CampoTextos
        Get
            ' Each read goes back to the inner property at that moment, with no copy kept in the
            ' wrapper, so a value changed on the inner object shows up on the next read. Whether
            ' two reads return the same CampoTextos instance is decided inside CastCacheHelper,
            ' not here. Only a Get is declared, so a client cannot assign a different field object
            ' through this property.
            Return CastCacheHelper.CastCache(_obj.AEDE_Basica)
        End Get
    End Property
    ''' <summary>
    ''' AEDE_Basica and AEDE_Especial are two separate inner fields. The wrapper reads each one on
    ''' its own and derives neither from the other.
    ''' </summary>
    Public ReadOnly Property AEDE_Especial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.AEDE_Especial)
        End Get
    End Property
    ''' <summary>
    ''' The Amortizacion_ getters from here to Amortizacion_Sistema_Texto forward one to one and do
    ''' no arithmetic. A term of 20 in Amortizacion_Plazo_Anios is not turned into 240 for
    ''' Amortizacion_Plazo_Meses here. Each value is whatever the inner object holds for that field.
    ''' </summary>
    Public ReadOnly Property Amortizacion_Carencia_Meses() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_Carencia_Meses)
        End Get
    End Property
    Public ReadOnly Property Amortizacion_FactorCrecimiento() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_FactorCrecimiento)
        End Get
    End Property
    ''' <summary>
    ''' The date comes back as the CampoTextos built from the inner field. The wrapper does no date
    ''' parsing or formatting, so any format rules belong to the inner field and to the conversion
    ''' in CastCacheHelper.
    ''' </summary>
    Public ReadOnly Property Amortizacion_FechaFinal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_FechaFinal)
        End Get
    End Property

    ''' <summary>
    ''' Amortizacion_NumPagosAnuales and Amortizacion_Periodicidad are read as two independent
    ''' fields. The wrapper does not check that a value such as 12 payments a year agrees with the
    ''' periodicity field.
    ''' </summary>
    Public ReadOnly Property Amortizacion_NumPagosAnuales() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_NumPagosAnuales)
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Periodicidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_Periodicidad)
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Plazo_Anios() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_Plazo_Anios)
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Plazo_Meses() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_Plazo_Meses)
        End Get
    End Property
    ''' <summary>
    ''' Codigo and Texto pairs, such as Amortizacion_Sistema_Codigo with Amortizacion_Sistema_Texto,
    ''' are fetched separately. No lookup from code to text takes place in the wrapper, so keeping
    ''' the two consistent is left to the inner object.
    ''' </summary>
    Public ReadOnly Property Amortizacion_Sistema_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_Sistema_Codigo)
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Sistema_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Amortizacion_Sistema_Texto)
        End Get
    End Property
    ''' <summary>
    ''' COM callers use this parameterized read-only property as CampoPorId(n). The Int16 parameter
    ''' limits ids to -32768 through 32767. A larger value from a client, such as 40000, fails with
    ''' an overflow error during conversion, before the inner lookup runs.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Int16) As CampoTextos
        Get
            ' The Int16 reaches the inner lookup unchanged. For example, a client passing 7 gets
            ' CastCache applied to whatever _obj.CampoPorId(7) returns. Negative ids such as -1
            ' are also forwarded with no range check here, and the result for an id with no
            ' matching field is decided by the inner call and by CastCache.
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property
    ''' <summary>
    ''' The name is passed on unchanged. Any trimming, case handling or reaction to an unknown name
    ''' belongs to the inner CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            ' A Nothing name is forwarded as Nothing. The wrapper applies no check or default
            ' value before the inner lookup.
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property
    ''' <summary>
    ''' The CancelacionParcial_ group holds its limits, date and percentage as separate fields. The
    ''' wrapper compares none of them, so CtdMinima and CtdMaxima reach the caller exactly as the
    ''' inner object stores them, whatever their relative sizes.
    ''' </summary>
    Public ReadOnly Property CancelacionParcial_CtdMaxima() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionParcial_CtdMaxima)
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_CtdMinima() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionParcial_CtdMinima)
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_FechaHasta() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionParcial_FechaHasta)
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_Hipotesis_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionParcial_Hipotesis_Codigo)
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_Hipotesis_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionParcial_Hipotesis_Texto)
        End Get
    End Property
    ''' <summary>
    ''' The percentage is returned as a field object, not as a number. No scaling between a form
    ''' like 1 and a form like 0.01 happens here; the meaning of the stored value is set by the
    ''' inner field.
    ''' </summary>
    Public ReadOnly Property CancelacionParcial_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionParcial_Porcentaje)
        End Get
    End Property
    ''' <summary>
    ''' The CancelacionTotal_ getters follow the same pattern as the partial ones. Each reads its
    ''' own inner field, and none falls back to a CancelacionParcial_ value when its own is empty.
    ''' </summary>
    Public ReadOnly Property CancelacionTotal_CtdMinima() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionTotal_CtdMinima)
        End Get
    End Property
    Public ReadOnly Property CancelacionTotal_Hipotesis_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionTotal_Hipotesis_Codigo)
        End Get
    End Property
    Public ReadOnly Property CancelacionTotal_Hipotesis_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionTotal_Hipotesis_Texto)
        End Get
    End Property
    Public ReadOnly Property CancelacionTotal_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CancelacionTotal_Porcentaje)
        End Get
    End Property
    ''' <summary>
    ''' Capital is exposed in the same way as the other fields, as a CampoTextos. Any numeric
    ''' conversion is left to the caller or to the field object, and no other property in this class
    ''' reads Capital to compute its own result.
    ''' </summary>
    Public ReadOnly Property Capital() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Capital)
        End Get
    End Property
    ''' <summary>
    ''' The wrapper does not work out the opening fee. For example, it does not turn 1% of a Capital
    ''' of 50000 into 500 and raise it to a CantidadMinima of 600. It returns only the three stored
    ''' fields, untouched.
    ''' </summary>
    Public ReadOnly Property ComisionApertura_Cantidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ComisionApertura_Cantidad)
        End Get
    End Property
    Public ReadOnly Property ComisionApertura_CantidadMinima() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ComisionApertura_CantidadMinima)
        End Get
    End Property
    Public ReadOnly Property ComisionApertura_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ComisionApertura_Porcentaje)
        End Get
    End Property
    ''' <summary>
    ''' The five Comisiones_ fields are independent forwards. None of them is totalled or combined
    ''' with ComisionApertura_ values in this class.
    ''' </summary>
    Public ReadOnly Property Comisiones_ComisionDisponibilidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Comisiones_ComisionDisponibilidad)
        End Get
    End Property
    Public ReadOnly Property Comisiones_GastosComisionCambio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Comisiones_GastosComisionCambio)
        End Get
    End Property
    Public ReadOnly Property Comisiones_GastosExcedidos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Comisiones_GastosExcedidos)
        End Get
    End Property
    Public ReadOnly Property Comisiones_GastosPenalizacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Comisiones_GastosPenalizacion)
        End Get
    End Property
    Public ReadOnly Property Comisiones_ReclamacionPosDeudoras() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Comisiones_ReclamacionPosDeudoras)
        End Get
    End Property
    ''' <summary>
    ''' This value is returned as the raw String. Unlike the field properties, it does not go
    ''' through CastCacheHelper.
    ''' </summary>
    Public ReadOnly Property ConstanteAsociada() As String
        Get
            ' The string is fetched from the inner property on every read, so it cannot lag behind
            ' what the inner object currently holds. COM clients receive it as a BSTR.
            Return _obj.ConstanteAsociada
        End Get
    End Property
    ''' <summary>
    ''' Cuota_Amortizacion, Cuota_Carencia and Cuota_Intereses are independent reads. The wrapper
    ''' does not add amortization and interest to produce Cuotas_Importe, which is its own inner
    ''' field.
    ''' </summary>
    Public ReadOnly Property Cuota_Amortizacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Cuota_Amortizacion)
        End Get
    End Property
    Public ReadOnly Property Cuota_Carencia() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Cuota_Carencia)
        End Get
    End Property
    Public ReadOnly Property Cuota_Intereses() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Cuota_Intereses)
        End Get
    End Property
    Public ReadOnly Property Cuotas_FechaPrimera() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Cuotas_FechaPrimera)
        End Get
    End Property
    Public ReadOnly Property Cuotas_Importe() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Cuotas_Importe)
        End Get
    End Property
    ''' <summary>
    ''' Cuotas_Numero is read from its own inner field. It is not derived here from
    ''' Amortizacion_Plazo_Meses or from the payments per year.
    ''' </summary>
    Public ReadOnly Property Cuotas_Numero() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Cuotas_Numero)
        End Get
    End Property
    ''' <summary>
    ''' Disposicion_CodFormaEntrega and Disposicion_FormaEntrega form a code and text pair that are
    ''' read separately, with no mapping between them in this class.
    ''' </summary>
    Public ReadOnly Property Disposicion_CodFormaEntrega() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Disposicion_CodFormaEntrega)
        End Get
    End Property
    Public ReadOnly Property Disposicion_FormaEntrega() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Disposicion_FormaEntrega)
        End Get
    End Property
    Public ReadOnly Property Disposicion_NumDoc() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Disposicion_NumDoc)
        End Get
    End Property
    Public ReadOnly Property Disposicion_Plazos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Disposicion_Plazos)
        End Get
    End Property
    Public ReadOnly Property Estudio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Estudio)
        End Get
    End Property
    ''' <summary>
    ''' Fecha_Apertura and Fecha_Inicio are forwarded independently. No check that one falls before
    ''' the other is made here.
    ''' </summary>
    Public ReadOnly Property Fecha_Apertura() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Fecha_Apertura)
        End Get
    End Property
    Public ReadOnly Property Fecha_Inicio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Fecha_Inicio)
        End Get
    End Property
    Public ReadOnly Property Finalidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Finalidad)
        End Get
    End Property
    ''' <summary>
    ''' Finalidad and Finalidad_Codigo are read separately. Nothing here maps a code to its text or
    ''' a text to its code.
    ''' </summary>
    Public ReadOnly Property Finalidad_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Finalidad_Codigo)
        End Get
    End Property
    ''' <summary>
    ''' Implementing IEnumerable lets COM clients use For Each on this object. The enumerator comes
    ''' straight from the inner object viewed as ClsCamposTextos. The items it yields are therefore
    ''' whatever that enumerator returns, not CampoTextos values passed through CastCacheHelper.
    ''' Code that needs the CampoTextos type should fetch fields through CampoPorId or
    ''' CampoPorNombre instead.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        ' CType converts the reference to ClsCamposTextos at run time. If the inner object cannot
        ' be viewed as that type, the call throws InvalidCastException before any item is
        ' produced. Each For Each calls this method again, so the iteration state lives in the
        ' object returned by the inner call, not in the wrapper.
        Return CType(_obj, PelleVan.Textos.ClsCamposTextos).GetEnumerator
    End Function
    ''' <summary>
    ''' The flag is read from and written to the wrapped object, and any saving it triggers happens
    ''' there, not in this class. Setting it through one wrapper changes it for every wrapper
    ''' sharing the same inner object.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            ' The getter reads the inner flag each time, so it reflects changes made through any
            ' other path to the same inner object.
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            ' The assignment takes effect on the inner object at once. The wrapper raises no event
            ' and keeps no copy, so reading the property right after setting it returns whatever
            ' the inner object now reports.
            _obj.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' Id_Operacion is returned as a field object like the others, not as a numeric key. Callers
    ''' compare or read it through CampoTextos.
    ''' </summary>
    Public ReadOnly Property Id_Operacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Id_Operacion)
        End Get
    End Property
    Public ReadOnly Property Interes_Clase() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Clase)
        End Get
    End Property
    Public ReadOnly Property Interes_CodClase() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_CodClase)
        End Get
    End Property
    ''' <summary>
    ''' Principal and substitute reference indexes are both exposed. The wrapper never switches to
    ''' the Sustitutivo field when the Principal one is empty; callers choose which one to read.
    ''' </summary>
    Public ReadOnly Property Interes_CodIndiceRef_Principal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_CodIndiceRef_Principal)
        End Get
    End Property
    Public ReadOnly Property Interes_CodIndiceRef_Sustitutivo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_CodIndiceRef_Sustitutivo)
        End Get
    End Property

    ''' <summary>
    ''' Interes_Diferencial_Sustitutivo and Interes_DiferencialFijo differ by an underscore and a
    ''' suffix. They are separate inner fields, so each must be asked for by its exact name.
    ''' </summary>
    Public ReadOnly Property Interes_Diferencial_Sustitutivo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Diferencial_Sustitutivo)
        End Get
    End Property

    Public ReadOnly Property Interes_DiferencialFijo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_DiferencialFijo)
        End Get
    End Property
    Public ReadOnly Property Interes_IndiceReferencia_Principal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_IndiceReferencia_Principal)
        End Get
    End Property
    Public ReadOnly Property Interes_IndiceReferencia_Sustitutivo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_IndiceReferencia_Sustitutivo)
        End Get
    End Property
    Public ReadOnly Property Interes_Redondeo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Redondeo)
        End Get
    End Property
    ''' <summary>
    ''' Interes_Referencial is read from its own inner field. It is not computed here as an index
    ''' plus a differential, so a value of 1.5 plus 0.75 giving 2.25 is not calculated by this
    ''' class.
    ''' </summary>
    Public ReadOnly Property Interes_Referencial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Referencial)
        End Get
    End Property
    Public ReadOnly Property Interes_Referencial_Sustitutivo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Referencial_Sustitutivo)
        End Get
    End Property
    Public ReadOnly Property Interes_Revisado() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Revisado)
        End Get
    End Property
    ''' <summary>
    ''' The revised-rate bounds are returned as fields. Interes_Revisado is not clamped between
    ''' Interes_Revisado_Minimo and Interes_Revisado_Maximo here.
    ''' </summary>
    Public ReadOnly Property Interes_Revisado_Maximo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Revisado_Maximo)
        End Get
    End Property
    Public ReadOnly Property Interes_Revisado_Minimo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Interes_Revisado_Minimo)
        End Get
    End Property
    Public ReadOnly Property ModificacionCondiciones_CMinima() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ModificacionCondiciones_CMinima)
        End Get
    End Property
    Public ReadOnly Property ModificacionCondiciones_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ModificacionCondiciones_Porcentaje)
        End Get
    End Property
    ''' <summary>
    ''' Moneda, Moneda_Cambio and Moneda_Codigo are read separately. No exchange rate from
    ''' Moneda_Cambio is applied to Capital or to any other amount in this class.
    ''' </summary>
    Public ReadOnly Property Moneda() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Moneda)
        End Get
    End Property
    Public ReadOnly Property Moneda_Cambio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Moneda_Cambio)
        End Get
    End Property
    Public ReadOnly Property Moneda_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Moneda_Codigo)
        End Get
    End Property
    ''' <summary>
    ''' The count comes from the wrapped object and is not computed here. Nothing ties it to the
    ''' number of named properties this class exposes.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            ' The count is read from the inner object on each call and is an Integer. CampoPorId,
            ' by contrast, accepts only Int16 ids.
            Return _obj.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' The office code and address are two independent forwards. The address is not looked up from
    ''' the code here.
    ''' </summary>
    Public ReadOnly Property Oficina_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Oficina_Codigo)
        End Get
    End Property
    Public ReadOnly Property Oficina_Direccion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Oficina_Direccion)
        End Get
    End Property
    Public ReadOnly Property Otras() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Otras)
        End Get
    End Property
    ''' <summary>
    ''' The Resp_ properties come in Cantidad and Porcentaje pairs for each concept. The wrapper
    ''' derives neither member of a pair from the other and applies no percentage to Capital.
    ''' </summary>
    Public ReadOnly Property Resp_CostasGastosJudiciales_Cantidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_CostasGastosJudiciales_Cantidad)
        End Get
    End Property
    Public ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_CostasGastosJudiciales_Porcentaje)
        End Get
    End Property
    Public ReadOnly Property Resp_ExtraJudiciales_Cantidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_ExtraJudiciales_Cantidad)
        End Get
    End Property
    Public ReadOnly Property Resp_ExtraJudiciales_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_ExtraJudiciales_Porcentaje)
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesMoratorios_Cantidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_InteresesMoratorios_Cantidad)
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesMoratorios_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_InteresesMoratorios_Porcentaje)
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesRemuneratorios_Cantidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_InteresesRemuneratorios_Cantidad)
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_InteresesRemuneratorios_Porcentaje)
        End Get
    End Property
    Public ReadOnly Property Resp_PrestacionesAccesorias_Cantidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_PrestacionesAccesorias_Cantidad)
        End Get
    End Property
    Public ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_PrestacionesAccesorias_Porcentaje)
        End Get
    End Property
    ''' <summary>
    ''' Resp_Tasacion has a single field with no Cantidad or Porcentaje variant and is forwarded
    ''' like the rest.
    ''' </summary>
    Public ReadOnly Property Resp_Tasacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Resp_Tasacion)
        End Get
    End Property
    ''' <summary>
    ''' Revision_Primera_Fecha is not computed here from Revision_Primera_MesesHasta plus a start
    ''' date. Both are read as stored.
    ''' </summary>
    Public ReadOnly Property Revision_Primera_Fecha() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Revision_Primera_Fecha)
        End Get
    End Property
    Public ReadOnly Property Revision_Primera_MesesHasta() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Revision_Primera_MesesHasta)
        End Get
    End Property
    Public ReadOnly Property Revision_Sucesivas_Fecha() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Revision_Sucesivas_Fecha)
        End Get
    End Property
    ''' <summary>
    ''' For the later reviews, the payments-per-year field and the periodicity field are independent
    ''' reads with no consistency check between them.
    ''' </summary>
    Public ReadOnly Property Revision_Sucesivas_NumPagosAnuales() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Revision_Sucesivas_NumPagosAnuales)
        End Get
    End Property
    Public ReadOnly Property Revision_Sucesivas_Periodicidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Revision_Sucesivas_Periodicidad)
        End Get
    End Property
    ''' <summary>
    ''' The property name matches the inner member name character for character, as it does for each
    ''' forwarded property here. A change on either side therefore needs the matching change on the
    ''' other.
    ''' </summary>
    Public ReadOnly Property SubrogacionDeudor_CandidadMinima() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SubrogacionDeudor_CandidadMinima)
        End Get
    End Property
    Public ReadOnly Property SubrogacionDeudor_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SubrogacionDeudor_Porcentaje)
        End Get
    End Property
    ''' <summary>
    ''' Tae is read as stored. It is not recalculated in this class from the interest fields or the
    ''' commission fields.
    ''' </summary>
    Public ReadOnly Property Tae() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tae)
        End Get
    End Property
    ''' <summary>
    ''' The Tasacion_ getters forward date, amount and appraiser code and text independently, with
    ''' no lookup from code to text.
    ''' </summary>
    Public ReadOnly Property Tasacion_Fecha() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tasacion_Fecha)
        End Get
    End Property
    Public ReadOnly Property Tasacion_Importe() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tasacion_Importe)
        End Get
    End Property
    Public ReadOnly Property Tasacion_Sociedad_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tasacion_Sociedad_Codigo)
        End Get
    End Property
    Public ReadOnly Property Tasacion_Sociedad_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tasacion_Sociedad_Texto)
        End Get
    End Property
    ''' <summary>
    ''' TipoInteres and Interes_Clase are separate inner fields. Neither is derived from the other
    ''' here.
    ''' </summary>
    Public ReadOnly Property TipoInteres() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoInteres)
        End Get
    End Property
    ''' <summary>
    ''' TipoMoratorio_Codigo, TipoMoratorio_Porcentaje and TipoMoratorio_Texto are read separately.
    ''' The percentage is not looked up from the code in this class.
    ''' </summary>
    Public ReadOnly Property TipoMoratorio_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoMoratorio_Codigo)
        End Get
    End Property
    Public ReadOnly Property TipoMoratorio_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoMoratorio_Porcentaje)
        End Get
    End Property
    Public ReadOnly Property TipoMoratorio_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoMoratorio_Texto)
        End Get
    End Property
    ''' <summary>
    ''' The TipoSubsidiado_ Plazo and Porcentaje fields are forwarded per level as stored. No
    ''' conversion between years and months is applied to any Plazo here.
    ''' </summary>
    Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoSubsidiado_ExtraReforzado_Plazo)
        End Get
    End Property
    Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoSubsidiado_ExtraReforzado_Porcentaje)
        End Get
    End Property
    Public ReadOnly Property TipoSubsidiado_Normal_Plazo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoSubsidiado_Normal_Plazo)
        End Get
    End Property
    Public ReadOnly Property TipoSubsidiado_Normal_Porcentaje() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoSubsidiado_Normal_Porcentaje)
        End Get
    End Property
    Public ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoSubsidiado_Reforzado_Plazo)
        End Get
    End Property
End Class
