' Exposes a fixed set of named text fields as a COM-visible class built on ClsCamposTextos. The
' constructor hands the ClsIni to the base class, and the lookup, count and enumeration members
' pass straight through to the base. Each named property fetches one field by calling
' CampoPorNombre with a literal key string, so the base class owns the storage and the matching of
' names. ConstanteAsociada is the only override that returns a value of its own, C_TIPOPRE. No
' state is kept here, so properties can be read in any order after construction.
Imports ElvoLio.ClsCamposTextos
Imports DalneRel

Namespace Textos
''' <summary>
''' ComClassAttribute takes its class, interface and events GUIDs from the constants below, so COM
''' clients see fixed identifiers; editing any of them gives the class a new COM identity that
''' already registered clients will not match.
''' </summary>
<ComClass(ClsCamposPrestamo.ClassId, ClsCamposPrestamo.InterfaceId, ClsCamposPrestamo.EventsId)> _
Public Class ClsCamposPrestamo
    Inherits ElvoLio.Textos.ClsCamposTextos

    ''' <summary>
    ''' These three GUIDs must stay distinct from each other and from those of any other COM class,
    ''' and stay constant across builds for the same reason.
    ''' </summary>
    Public Const ClassId As String =  "f2e0df4f-7892-4696-8a34-5d8041e41094"
    Public Const InterfaceId As String = "14e08a51-91ac-4e1d-bbc7-fb066a76cb7f"
    Public Const EventsId As String = "e71e5113-bb64-485b-8aaf-bd3af33a767a"

#Region "Funciones de Acceso General"
    ''' <summary>
    ''' Does no work of its own: the ClsIni goes to the base constructor, which fills whatever field
    ''' set the lookups below read from.
    ''' </summary>
    Public Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)

    End Sub
    ''' <summary>
    ''' Every named property below calls Me.CampoPorNombre, so each of them goes through this
    ''' override before it reaches the base lookup; adding logic here changes all of them at once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            ' What comes back for an unknown or empty name is decided entirely by the base
            ' implementation.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Looks up by a Short id rather than by name; the id-to-field mapping and its valid range
    ''' belong to the base class.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property


    ''' <summary>
    ''' Reports the base count unchanged, so the number of fields is fixed by the base, not by how
    ''' many named properties this class declares.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Builds a new ClsConstantesCampos on each read and returns its C_TIPOPRE value; unlike the
    ''' other overrides it does not defer to the base, which is what ties this class to that one
    ''' constant.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOPRE
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Each named property follows the same pattern: it passes its own literal key to
    ''' CampoPorNombre and returns the result as is. Renaming a property leaves its key unchanged,
    ''' while editing the string changes which field is fetched.
    ''' </summary>
    Public ReadOnly Property AEDE_Basica() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("AEDE_Basica")
        End Get
    End Property

    Public ReadOnly Property AEDE_Especial() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("AEDE_Especial")
        End Get
    End Property

    ''' <summary>
    ''' The Amortizacion_ keys are separate lookups with no arithmetic between them; for example,
    ''' Plazo_Meses is read as its own field and is not derived from Plazo_Anios.
    ''' </summary>
    Public ReadOnly Property Amortizacion_Carencia_Meses() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_Carencia_Meses")
        End Get
    End Property

    Public ReadOnly Property Amortizacion_FactorCrecimiento() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_FactorCrecimiento")
        End Get
    End Property

    Public ReadOnly Property Amortizacion_FechaFinal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_FechaFinal")
        End Get
    End Property

    Public ReadOnly Property Amortizacion_NumPagosAnuales() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_NumPagosAnuales")
        End Get
    End Property

    Public ReadOnly Property Amortizacion_Periodicidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_Periodicidad")
        End Get
    End Property

    Public ReadOnly Property Amortizacion_Plazo_Anios() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_Plazo_Anios")
        End Get
    End Property

    Public ReadOnly Property Amortizacion_Plazo_Meses() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_Plazo_Meses")
        End Get
    End Property

    ''' <summary>
    ''' Code and text pairs such as Sistema_Codigo and Sistema_Texto are fetched under two
    ''' independent keys, and nothing in this class keeps the two values in step.
    ''' </summary>
    Public ReadOnly Property Amortizacion_Sistema_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_Sistema_Codigo")
        End Get
    End Property

    Public ReadOnly Property Amortizacion_Sistema_Texto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Amortizacion_Sistema_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The CancelacionParcial_ group is a set of independent lookups; any rule linking the maximum,
    ''' minimum, percentage and date fields would have to come from whoever fills them.
    ''' </summary>
    Public ReadOnly Property CancelacionParcial_CtdMaxima() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionParcial_CtdMaxima")
        End Get
    End Property

    Public ReadOnly Property CancelacionParcial_CtdMinima() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionParcial_CtdMinima")
        End Get
    End Property

    Public ReadOnly Property CancelacionParcial_FechaHasta() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionParcial_FechaHasta")
        End Get
    End Property

    Public ReadOnly Property CancelacionParcial_Hipotesis_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionParcial_Hipotesis_Codigo")
        End Get
    End Property

    Public ReadOnly Property CancelacionParcial_Hipotesis_Texto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionParcial_Hipotesis_Texto")
        End Get
    End Property

    Public ReadOnly Property CancelacionParcial_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionParcial_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' The CancelacionTotal_ keys share suffixes with the CancelacionParcial_ group, but the prefix
    ''' makes them different strings, so each property reads a distinct field.
    ''' </summary>
    Public ReadOnly Property CancelacionTotal_CtdMinima() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionTotal_CtdMinima")
        End Get
    End Property

    Public ReadOnly Property CancelacionTotal_Hipotesis_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionTotal_Hipotesis_Codigo")
        End Get
    End Property

    Public ReadOnly Property CancelacionTotal_Hipotesis_Texto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionTotal_Hipotesis_Texto")
        End Get
    End Property

    Public ReadOnly Property CancelacionTotal_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CancelacionTotal_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' A single key with no prefix; it is passed through exactly like the grouped ones.
    ''' </summary>
    Public ReadOnly Property Capital() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Capital")
        End Get
    End Property

    ''' <summary>
    ''' The three ComisionApertura_ keys (amount, minimum amount, percentage) are each returned raw;
    ''' no minimum or percentage is applied here.
    ''' </summary>
    Public ReadOnly Property ComisionApertura_Cantidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ComisionApertura_Cantidad")
        End Get
    End Property

    Public ReadOnly Property ComisionApertura_CantidadMinima() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ComisionApertura_CantidadMinima")
        End Get
    End Property

    Public ReadOnly Property ComisionApertura_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ComisionApertura_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' The Comisiones_ keys are plain lookups in the same form as the rest, with no formatting or
    ''' validation added.
    ''' </summary>
    Public ReadOnly Property Comisiones_ComisionDisponibilidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Comisiones_ComisionDisponibilidad")
        End Get
    End Property

    Public ReadOnly Property Comisiones_GastosComisionCambio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Comisiones_GastosComisionCambio")
        End Get
    End Property

    Public ReadOnly Property Comisiones_GastosExcedidos() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Comisiones_GastosExcedidos")
        End Get
    End Property

    Public ReadOnly Property Comisiones_GastosPenalizacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Comisiones_GastosPenalizacion")
        End Get
    End Property

    Public ReadOnly Property Comisiones_ReclamacionPosDeudoras() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Comisiones_ReclamacionPosDeudoras")
        End Get
    End Property

    ''' <summary>
    ''' The Cuota_ keys (singular) and the Cuotas_ keys below (plural) differ in spelling, so they
    ''' name separate fields and must not be merged.
    ''' </summary>
    Public ReadOnly Property Cuota_Amortizacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Cuota_Amortizacion")
        End Get
    End Property

    Public ReadOnly Property Cuota_Carencia() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Cuota_Carencia")
        End Get
    End Property

    Public ReadOnly Property Cuota_Intereses() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Cuota_Intereses")
        End Get
    End Property

    ''' <summary>
    ''' The Cuotas_ group covers first date, amount and number; each property reads its own field
    ''' independently.
    ''' </summary>
    Public ReadOnly Property Cuotas_FechaPrimera() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Cuotas_FechaPrimera")
        End Get
    End Property

    Public ReadOnly Property Cuotas_Importe() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Cuotas_Importe")
        End Get
    End Property

    Public ReadOnly Property Cuotas_Numero() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Cuotas_Numero")
        End Get
    End Property

    ''' <summary>
    ''' Disposicion_CodFormaEntrega and Disposicion_FormaEntrega are another pair of code and text
    ''' read under separate keys.
    ''' </summary>
    Public ReadOnly Property Disposicion_CodFormaEntrega() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Disposicion_CodFormaEntrega")
        End Get
    End Property

    Public ReadOnly Property Disposicion_FormaEntrega() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Disposicion_FormaEntrega")
        End Get
    End Property

    Public ReadOnly Property Disposicion_NumDoc() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Disposicion_NumDoc")
        End Get
    End Property

    Public ReadOnly Property Disposicion_Plazos() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Disposicion_Plazos")
        End Get
    End Property

    ''' <summary>
    ''' The keys from here down to Id_Operacion have no shared prefix; each is still an exact-string
    ''' lookup through the override above.
    ''' </summary>
    Public ReadOnly Property Estudio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Estudio")
        End Get
    End Property

    Public ReadOnly Property Fecha_Apertura() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Fecha_Apertura")
        End Get
    End Property

    Public ReadOnly Property Fecha_Inicio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Fecha_Inicio")
        End Get
    End Property

    Public ReadOnly Property Finalidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Finalidad")
        End Get
    End Property

    Public ReadOnly Property Finalidad_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Finalidad_Codigo")
        End Get
    End Property

    ''' <summary>
    ''' Returned as a ClsCampoTextos like every other field; its type and contents are whatever the
    ''' base stored under that name.
    ''' </summary>
    Public ReadOnly Property Id_Operacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Id_Operacion")
        End Get
    End Property

    ''' <summary>
    ''' The Interes_ group is the largest set of related keys. Principal and Sustitutivo variants
    ''' are distinct strings, so each of them reaches a separate field.
    ''' </summary>
    Public ReadOnly Property Interes_Clase() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Clase")
        End Get
    End Property

    Public ReadOnly Property Interes_CodClase() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_CodClase")
        End Get
    End Property

    Public ReadOnly Property Interes_CodIndiceRef_Principal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_CodIndiceRef_Principal")
        End Get
    End Property

    Public ReadOnly Property Interes_CodIndiceRef_Sustitutivo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_CodIndiceRef_Sustitutivo")
        End Get
    End Property

    Public ReadOnly Property Interes_Diferencial_Sustitutivo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Diferencial_Sustitutivo")
        End Get
    End Property

    Public ReadOnly Property Interes_DiferencialFijo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_DiferencialFijo")
        End Get
    End Property

    Public ReadOnly Property Interes_IndiceReferencia_Principal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_IndiceReferencia_Principal")
        End Get
    End Property

    Public ReadOnly Property Interes_IndiceReferencia_Sustitutivo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_IndiceReferencia_Sustitutivo")
        End Get
    End Property

    Public ReadOnly Property Interes_Redondeo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Redondeo")
        End Get
    End Property

    Public ReadOnly Property Interes_Referencial() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Referencial")
        End Get
    End Property

    Public ReadOnly Property Interes_Referencial_Sustitutivo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Referencial_Sustitutivo")
        End Get
    End Property

    ''' <summary>
    ''' Interes_Revisado, _Maximo and _Minimo are three independent lookups; no clamping between
    ''' minimum and maximum happens in this class.
    ''' </summary>
    Public ReadOnly Property Interes_Revisado() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Revisado")
        End Get
    End Property

    Public ReadOnly Property Interes_Revisado_Maximo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Revisado_Maximo")
        End Get
    End Property

    Public ReadOnly Property Interes_Revisado_Minimo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Interes_Revisado_Minimo")
        End Get
    End Property

    ''' <summary>
    ''' The ModificacionCondiciones_ keys are a minimum and a percentage, both returned without any
    ''' check on each other.
    ''' </summary>
    Public ReadOnly Property ModificacionCondiciones_CMinima() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ModificacionCondiciones_CMinima")
        End Get
    End Property

    Public ReadOnly Property ModificacionCondiciones_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ModificacionCondiciones_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' Moneda, Moneda_Cambio and Moneda_Codigo are three separate keys; reading one does not fetch
    ''' the others.
    ''' </summary>
    Public ReadOnly Property Moneda() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Moneda")
        End Get
    End Property

    Public ReadOnly Property Moneda_Cambio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Moneda_Cambio")
        End Get
    End Property

    Public ReadOnly Property Moneda_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Moneda_Codigo")
        End Get
    End Property

    ''' <summary>
    ''' The Oficina_ keys return stored fields only; nothing here builds or formats the text.
    ''' </summary>
    Public ReadOnly Property Oficina_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Oficina_Codigo")
        End Get
    End Property

    Public ReadOnly Property Oficina_Direccion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Oficina_Direccion")
        End Get
    End Property

    Public ReadOnly Property Otras() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Otras")
        End Get
    End Property

    ''' <summary>
    ''' The Resp_ keys come mostly in _Cantidad and _Porcentaje pairs; each half is its own field
    ''' and neither is computed from the other.
    ''' </summary>
    Public ReadOnly Property Resp_CostasGastosJudiciales_Cantidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_CostasGastosJudiciales_Cantidad")
        End Get
    End Property

    Public ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_CostasGastosJudiciales_Porcentaje")
        End Get
    End Property

    Public ReadOnly Property Resp_ExtraJudiciales_Cantidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_ExtraJudiciales_Cantidad")
        End Get
    End Property

    Public ReadOnly Property Resp_ExtraJudiciales_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_ExtraJudiciales_Porcentaje")
        End Get
    End Property

    Public ReadOnly Property Resp_InteresesMoratorios_Cantidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_InteresesMoratorios_Cantidad")
        End Get
    End Property

    Public ReadOnly Property Resp_InteresesMoratorios_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_InteresesMoratorios_Porcentaje")
        End Get
    End Property

    Public ReadOnly Property Resp_InteresesRemuneratorios_Cantidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_InteresesRemuneratorios_Cantidad")
        End Get
    End Property

    Public ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_InteresesRemuneratorios_Porcentaje")
        End Get
    End Property

    Public ReadOnly Property Resp_PrestacionesAccesorias_Cantidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_PrestacionesAccesorias_Cantidad")
        End Get
    End Property

    Public ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_PrestacionesAccesorias_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' A lone Resp_ key with no Cantidad or Porcentaje suffix; it is looked up under exactly this
    ''' name.
    ''' </summary>
    Public ReadOnly Property Resp_Tasacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Resp_Tasacion")
        End Get
    End Property

    ''' <summary>
    ''' The Revision_ keys separate the first review (date, months until it) from later ones (date,
    ''' payments per year, periodicity), and each is a distinct lookup.
    ''' </summary>
    Public ReadOnly Property Revision_Primera_Fecha() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Revision_Primera_Fecha")
        End Get
    End Property

    Public ReadOnly Property Revision_Primera_MesesHasta() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Revision_Primera_MesesHasta")
        End Get
    End Property

    Public ReadOnly Property Revision_Sucesivas_Fecha() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Revision_Sucesivas_Fecha")
        End Get
    End Property

    Public ReadOnly Property Revision_Sucesivas_NumPagosAnuales() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Revision_Sucesivas_NumPagosAnuales")
        End Get
    End Property

    Public ReadOnly Property Revision_Sucesivas_Periodicidad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Revision_Sucesivas_Periodicidad")
        End Get
    End Property

    ''' <summary>
    ''' The key string is matched exactly as written, so changing its spelling to resemble the other
    ''' ...CantidadMinima keys would look up a different name.
    ''' </summary>
    Public ReadOnly Property SubrogacionDeudor_CandidadMinima() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SubrogacionDeudor_CandidadMinima")
        End Get
    End Property

    Public ReadOnly Property SubrogacionDeudor_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SubrogacionDeudor_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' A single-key lookup; any value held in this field was placed there by the base, not
    ''' calculated here.
    ''' </summary>
    Public ReadOnly Property Tae() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tae")
        End Get
    End Property

    ''' <summary>
    ''' The Tasacion_ keys (date, amount, company code and text) are read separately, like the other
    ''' code and text pairs.
    ''' </summary>
    Public ReadOnly Property Tasacion_Fecha() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tasacion_Fecha")
        End Get
    End Property

    Public ReadOnly Property Tasacion_Importe() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tasacion_Importe")
        End Get
    End Property

    Public ReadOnly Property Tasacion_Sociedad_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tasacion_Sociedad_Codigo")
        End Get
    End Property

    Public ReadOnly Property Tasacion_Sociedad_Texto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tasacion_Sociedad_Texto")
        End Get
    End Property

    ''' <summary>
    ''' TipoInteres and the TipoMoratorio_ group below are separate key strings from the Interes_
    ''' group despite their similar names.
    ''' </summary>
    Public ReadOnly Property TipoInteres() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoInteres")
        End Get
    End Property

    Public ReadOnly Property TipoMoratorio_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoMoratorio_Codigo")
        End Get
    End Property

    Public ReadOnly Property TipoMoratorio_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoMoratorio_Porcentaje")
        End Get
    End Property

    Public ReadOnly Property TipoMoratorio_Texto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoMoratorio_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The TipoSubsidiado_ keys combine a level (ExtraReforzado, Normal, Reforzado) with _Plazo or
    ''' _Porcentaje; each combination is its own field.
    ''' </summary>
    Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_ExtraReforzado_Plazo")
        End Get
    End Property

    Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_ExtraReforzado_Porcentaje")
        End Get
    End Property

    Public ReadOnly Property TipoSubsidiado_Normal_Plazo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_Normal_Plazo")
        End Get
    End Property

    Public ReadOnly Property TipoSubsidiado_Normal_Porcentaje() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_Normal_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' Last of the named properties; like the others, it returns whatever the base lookup yields
    ''' for its literal key.
    ''' </summary>
    Public ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_Reforzado_Plazo")
        End Get
    End Property

    ''' <summary>
    ''' Returns the base enumerator unchanged, so a For Each over this object walks the base field
    ''' collection, not the named properties above. Because the type is the non-generic IEnumerator,
    ''' each item arrives as Object.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator
    End Function
End Class
End Namespace
