' Gives typed, read-only access to another text-field group kept by ClsCamposTextos, this one
' identified through C_TIPOPRE. The constructor forwards both dependencies to the base, and the
' overridden members pass calls straight through. Each named property asks CampoPorNombre for one
' fixed key and gets back a ClsCampoTextos. Nothing is stored in this class, so each property read
' triggers a new base lookup and reflects the base's current contents.
Namespace Textos
    ''' <summary>
    ''' This class has the same shape as ClsCamposOtorgantes, differing only in ConstanteAsociada
    ''' and the list of key strings. Adding a field here means adding one more accessor that passes
    ''' its exact stored key.
    ''' </summary>
    Public Class ClsCamposPrestamo
        Inherits PelleVan.Textos.ClsCamposTextos

        ''' <summary>
        ''' Does no work beyond the base constructor. Both arguments are passed on in the order they
        ''' arrive, and no checks are made here.
        ''' </summary>
        Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
            MyBase.New(en, ini)
        End Sub

        ''' <summary>
        ''' Reads and writes go straight to the base flag, so toggling it here or through a
        ''' base-typed reference has the same effect. The override adds no behaviour of its own.
        ''' </summary>
        Public Overrides Property GuardarCambiosInmediatamente() As Boolean
            Get
                Return MyBase.GuardarCambiosInmediatamente
            End Get
            Set(ByVal value As Boolean)
                MyBase.GuardarCambiosInmediatamente = value
            End Set
        End Property

        ''' <summary>
        ''' As the Default indexer, campos("Capital") and the Capital accessor reach the same code
        ''' path. Because the named properties call this through Me, an override in a further
        ''' subclass would redirect every one of them at once.
        ''' </summary>
        Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property

        ''' <summary>
        ''' Forwards a Short id unchanged. There is no range check in this class, so the result for
        ''' an out-of-range or unknown id is whatever the base returns.
        ''' </summary>
        Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property

        ''' <summary>
        ''' The count comes from the base collection and is independent of how many named accessors
        ''' appear below. Fields without an accessor can still be reached by key through the default
        ''' property.
        ''' </summary>
        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property

        ''' <summary>
        ''' Returns C_TIPOPRE from a freshly built ClsConstantesCampos. The only difference from the
        ''' matching member in ClsCamposOtorgantes is which constant is read, and no instance is
        ''' reused between calls.
        ''' </summary>
        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Dim con As New ClsConstantesCampos()
                Return con.C_TIPOPRE
            End Get
        End Property

        ''' <summary>
        ''' Every accessor in this class is a one-line lookup with a literal key that matches its
        ''' property name exactly, including case. Editing a key string without a stored field of
        ''' that name changes what the accessor resolves to.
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
        ''' The Amortizacion_ accessors keep related values under separate keys, for example
        ''' Plazo_Anios and Plazo_Meses. Nothing here derives one from the other, so keeping them
        ''' consistent falls to the code that writes them.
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
        ''' Amortizacion_Sistema_Codigo and Amortizacion_Sistema_Texto are two distinct fields.
        ''' Reading the code never fills in the text here, and the reverse is also true.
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
        ''' CancelacionParcial_ exposes a maximum and a minimum quantity, a date, a percentage, and
        ''' a coded and text hypothesis, each as its own key. No cross-check, such as the minimum
        ''' not exceeding the maximum, is done in this class.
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
        ''' CancelacionTotal_ mirrors the partial set but has only a minimum quantity, a percentage
        ''' and the coded and text hypothesis among its accessors. It has no maximum or date key.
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
        ''' Capital is a single top-level key with no group prefix.
        ''' </summary>
        Public ReadOnly Property Capital() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Capital")
            End Get
        End Property

        ''' <summary>
        ''' ComisionApertura_ holds the fee as three separate fields: an amount, a minimum amount
        ''' and a percentage. Nothing here chooses between them or computes one from another.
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
        ''' The Comisiones_ keys each name one charge and are read independently. There are no
        ''' amount and percentage pairs in this group.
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
        ''' Cuota_ (singular) and Cuotas_ (plural) are different key prefixes. Using one in place of
        ''' the other would look up a different field, or none.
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
        ''' Disposicion_CodFormaEntrega and Disposicion_FormaEntrega form a code and text pair. Here
        ''' the code carries a Cod infix instead of the _Codigo suffix used elsewhere, so keys
        ''' cannot be built by appending a fixed suffix.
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
        ''' Estudio, like Capital, Otras and Tae, is a single unprefixed key.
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
        ''' Id_Operacion is returned as a ClsCampoTextos like any other field. This class gives it
        ''' no special role in lookup or enumeration.
        ''' </summary>
        Public ReadOnly Property Id_Operacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Id_Operacion")
            End Get
        End Property

        ''' <summary>
        ''' The Interes_ accessors pair Principal and Sustitutivo variants of the reference index,
        ''' its code, the referential and the differential, each under its own key. Nothing here
        ''' selects which variant applies.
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
        ''' Interes_Revisado, Interes_Revisado_Maximo and Interes_Revisado_Minimo are read
        ''' independently. No clamping of one between the other two is applied here.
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
        ''' Moneda, Moneda_Cambio and Moneda_Codigo are three separate lookups. Reading one never
        ''' converts or fills in another.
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
        ''' Most Resp_ items come as _Cantidad and _Porcentaje pairs, each half a separate field.
        ''' Resp_Tasacion is a single key without that pair.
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

        Public ReadOnly Property Resp_Tasacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Resp_Tasacion")
            End Get
        End Property

        ''' <summary>
        ''' The Revision_ accessors split the first revision (Fecha, MesesHasta) from later ones
        ''' (Fecha, NumPagosAnuales, Periodicidad). No date arithmetic between them happens in this
        ''' class.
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
        ''' This key is spelled the same way as its property. Both must change together, and the
        ''' stored field must carry the same spelling for the lookup to return it.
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

        Public ReadOnly Property Tae() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Tae")
            End Get
        End Property

        ''' <summary>
        ''' Tasacion_Fecha and Tasacion_Importe sit beside a Codigo and Texto pair for the Sociedad,
        ''' four independent keys in all. Resp_Tasacion belongs to another group and is not linked
        ''' to them here.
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

        Public ReadOnly Property TipoInteres() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TipoInteres")
            End Get
        End Property

        ''' <summary>
        ''' TipoMoratorio_ offers a code, a text and a percentage as three separate fields, read
        ''' with no relation enforced between them.
        ''' </summary>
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
        ''' TipoSubsidiado_ pairs _Plazo with _Porcentaje for the ExtraReforzado and Normal
        ''' variants. The Reforzado variant has only a _Plazo accessor in this class, and any other
        ''' key can still be read through the default property.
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

        Public ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TipoSubsidiado_Reforzado_Plazo")
            End Get
        End Property

    End Class
End Namespace
