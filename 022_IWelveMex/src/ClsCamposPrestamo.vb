' Declares a second COM-identified field contract built on ClsCamposTextos, this one exposing a
' long fixed list of named ClsCampoTextos accessors next to the inherited lookups. Callers get the
' same kind of object whether they use a named property, the String-keyed default indexer,
' CampoPorId or enumeration. The accessors fall into prefix groups, many of them split into
' parallel code and text fields or amount and percentage fields. Only GuardarCambiosInmediatamente
' can be assigned through this contract.
Imports System.Runtime.InteropServices
Imports IWelveMex.Objetos

Namespace Textos

    ''' <summary>
    ''' Each contract in this namespace carries its own Guid, so COM treats this one as an interface
    ''' distinct from the ClsCamposTextos it inherits from.
    ''' </summary>
    <Guid("8A85247C-1E5B-4DB7-B9D4-F520FA2B76C2")>
    Public Interface ClsCamposPrestamo
        Inherits ClsCamposTextos

        ''' <summary>
        ''' As in ClsCamposOtorgantes, these six members restate the inherited ones and hide them.
        ''' An implementer must cover both sets, either with one method per pair or with a single
        ''' method that lists both in its Implements clause.
        ''' </summary>
        Function GetEnumerator() As System.Collections.IEnumerator
        Property GuardarCambiosInmediatamente As Boolean
        Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

        ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        ReadOnly Property NumeroCampos As Integer
        ''' <summary>
        ''' Callers can read ConstanteAsociada but never assign it through this interface.
        ''' </summary>
        ReadOnly Property ConstanteAsociada As String

        ''' <summary>
        ''' Every accessor below returns a ClsCampoTextos, so adding one only extends the list and
        ''' leaves existing callers untouched, provided it is placed after the existing members.
        ''' </summary>
        ReadOnly Property AEDE_Basica As ClsCampoTextos
        ReadOnly Property AEDE_Especial As ClsCampoTextos
        ReadOnly Property Amortizacion_Carencia_Meses As ClsCampoTextos
        ReadOnly Property Amortizacion_FactorCrecimiento As ClsCampoTextos
        ReadOnly Property Amortizacion_FechaFinal As ClsCampoTextos
        ReadOnly Property Amortizacion_NumPagosAnuales As ClsCampoTextos
        ReadOnly Property Amortizacion_Periodicidad As ClsCampoTextos
        ''' <summary>
        ''' The plazo is exposed both in years and in months as two separate fields, and nothing in
        ''' this contract derives one from the other.
        ''' </summary>
        ReadOnly Property Amortizacion_Plazo_Anios As ClsCampoTextos
        ReadOnly Property Amortizacion_Plazo_Meses As ClsCampoTextos
        ''' <summary>
        ''' Sistema comes as a _Codigo accessor and a _Texto accessor. CancelacionParcial_Hipotesis,
        ''' CancelacionTotal_Hipotesis, Tasacion_Sociedad and TipoMoratorio use the same split,
        ''' whereas Finalidad, Moneda and Interes_Clase pair a bare accessor with a Codigo or
        ''' CodClase one.
        ''' </summary>
        ReadOnly Property Amortizacion_Sistema_Codigo As ClsCampoTextos
        ReadOnly Property Amortizacion_Sistema_Texto As ClsCampoTextos
        ReadOnly Property CancelacionParcial_CtdMaxima As ClsCampoTextos
        ReadOnly Property CancelacionParcial_CtdMinima As ClsCampoTextos
        ReadOnly Property CancelacionParcial_FechaHasta As ClsCampoTextos
        ReadOnly Property CancelacionParcial_Hipotesis_Codigo As ClsCampoTextos
        ReadOnly Property CancelacionParcial_Hipotesis_Texto As ClsCampoTextos
        ReadOnly Property CancelacionParcial_Porcentaje As ClsCampoTextos
        ReadOnly Property CancelacionTotal_CtdMinima As ClsCampoTextos
        ReadOnly Property CancelacionTotal_Hipotesis_Codigo As ClsCampoTextos
        ReadOnly Property CancelacionTotal_Hipotesis_Texto As ClsCampoTextos
        ReadOnly Property CancelacionTotal_Porcentaje As ClsCampoTextos
        ReadOnly Property Capital As ClsCampoTextos
        ReadOnly Property ComisionApertura_Cantidad As ClsCampoTextos
        ReadOnly Property ComisionApertura_CantidadMinima As ClsCampoTextos
        ReadOnly Property ComisionApertura_Porcentaje As ClsCampoTextos
        ReadOnly Property Comisiones_ComisionDisponibilidad As ClsCampoTextos
        ReadOnly Property Comisiones_GastosComisionCambio As ClsCampoTextos
        ReadOnly Property Comisiones_GastosExcedidos As ClsCampoTextos
        ReadOnly Property Comisiones_GastosPenalizacion As ClsCampoTextos
        ReadOnly Property Comisiones_ReclamacionPosDeudoras As ClsCampoTextos
        ReadOnly Property Cuota_Amortizacion As ClsCampoTextos
        ReadOnly Property Cuota_Carencia As ClsCampoTextos
        ReadOnly Property Cuota_Intereses As ClsCampoTextos
        ReadOnly Property Cuotas_FechaPrimera As ClsCampoTextos
        ReadOnly Property Cuotas_Importe As ClsCampoTextos
        ReadOnly Property Cuotas_Numero As ClsCampoTextos
        ReadOnly Property Disposicion_CodFormaEntrega As ClsCampoTextos
        ReadOnly Property Disposicion_FormaEntrega As ClsCampoTextos
        ReadOnly Property Disposicion_NumDoc As ClsCampoTextos
        ReadOnly Property Disposicion_Plazos As ClsCampoTextos
        ReadOnly Property Estudio As ClsCampoTextos
        ReadOnly Property Fecha_Apertura As ClsCampoTextos
        ReadOnly Property Fecha_Inicio As ClsCampoTextos
        ReadOnly Property Finalidad As ClsCampoTextos
        ReadOnly Property Finalidad_Codigo As ClsCampoTextos
        ReadOnly Property Id_Operacion As ClsCampoTextos
        ReadOnly Property Interes_Clase As ClsCampoTextos
        ReadOnly Property Interes_CodClase As ClsCampoTextos
        ''' <summary>
        ''' Principal and Sustitutivo each appear twice, once under CodIndiceRef and once under
        ''' IndiceReferencia, so code reading one index reads two fields.
        ''' </summary>
        ReadOnly Property Interes_CodIndiceRef_Principal As ClsCampoTextos
        ReadOnly Property Interes_CodIndiceRef_Sustitutivo As ClsCampoTextos
        ReadOnly Property Interes_Diferencial_Sustitutivo As ClsCampoTextos
        ReadOnly Property Interes_DiferencialFijo As ClsCampoTextos
        ReadOnly Property Interes_IndiceReferencia_Principal As ClsCampoTextos
        ReadOnly Property Interes_IndiceReferencia_Sustitutivo As ClsCampoTextos
        ReadOnly Property Interes_Redondeo As ClsCampoTextos
        ReadOnly Property Interes_Referencial As ClsCampoTextos
        ReadOnly Property Interes_Referencial_Sustitutivo As ClsCampoTextos
        ReadOnly Property Interes_Revisado As ClsCampoTextos
        ReadOnly Property Interes_Revisado_Maximo As ClsCampoTextos
        ReadOnly Property Interes_Revisado_Minimo As ClsCampoTextos
        ReadOnly Property ModificacionCondiciones_CMinima As ClsCampoTextos
        ReadOnly Property ModificacionCondiciones_Porcentaje As ClsCampoTextos
        ReadOnly Property Moneda As ClsCampoTextos
        ReadOnly Property Moneda_Cambio As ClsCampoTextos
        ReadOnly Property Moneda_Codigo As ClsCampoTextos
        ReadOnly Property Oficina_Codigo As ClsCampoTextos
        ReadOnly Property Oficina_Direccion As ClsCampoTextos
        ReadOnly Property Otras As ClsCampoTextos
        ''' <summary>
        ''' The Resp_ accessors come in Cantidad and Porcentaje pairs for each heading, and
        ''' Resp_Tasacion is the only one that stands alone.
        ''' </summary>
        ReadOnly Property Resp_CostasGastosJudiciales_Cantidad As ClsCampoTextos
        ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje As ClsCampoTextos
        ReadOnly Property Resp_ExtraJudiciales_Cantidad As ClsCampoTextos
        ReadOnly Property Resp_ExtraJudiciales_Porcentaje As ClsCampoTextos
        ReadOnly Property Resp_InteresesMoratorios_Cantidad As ClsCampoTextos
        ReadOnly Property Resp_InteresesMoratorios_Porcentaje As ClsCampoTextos
        ReadOnly Property Resp_InteresesRemuneratorios_Cantidad As ClsCampoTextos
        ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje As ClsCampoTextos
        ReadOnly Property Resp_PrestacionesAccesorias_Cantidad As ClsCampoTextos
        ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje As ClsCampoTextos
        ReadOnly Property Resp_Tasacion As ClsCampoTextos
        ''' <summary>
        ''' Revision_Primera has Fecha and MesesHasta, while Revision_Sucesivas has Fecha,
        ''' NumPagosAnuales and Periodicidad, the same last two names used under Amortizacion_.
        ''' </summary>
        ReadOnly Property Revision_Primera_Fecha As ClsCampoTextos
        ReadOnly Property Revision_Primera_MesesHasta As ClsCampoTextos
        ReadOnly Property Revision_Sucesivas_Fecha As ClsCampoTextos
        ReadOnly Property Revision_Sucesivas_NumPagosAnuales As ClsCampoTextos
        ReadOnly Property Revision_Sucesivas_Periodicidad As ClsCampoTextos
        ReadOnly Property SubrogacionDeudor_CandidadMinima As ClsCampoTextos
        ReadOnly Property SubrogacionDeudor_Porcentaje As ClsCampoTextos
        ReadOnly Property Tae As ClsCampoTextos
        ReadOnly Property Tasacion_Fecha As ClsCampoTextos
        ReadOnly Property Tasacion_Importe As ClsCampoTextos
        ReadOnly Property Tasacion_Sociedad_Codigo As ClsCampoTextos
        ReadOnly Property Tasacion_Sociedad_Texto As ClsCampoTextos
        ReadOnly Property TipoInteres As ClsCampoTextos
        ReadOnly Property TipoMoratorio_Codigo As ClsCampoTextos
        ReadOnly Property TipoMoratorio_Porcentaje As ClsCampoTextos
        ReadOnly Property TipoMoratorio_Texto As ClsCampoTextos
        ''' <summary>
        ''' Each TipoSubsidiado_ level (ExtraReforzado, Normal, Reforzado) has its own _Plazo
        ''' accessor.
        ''' </summary>
        ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo As ClsCampoTextos
        ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje As ClsCampoTextos
        ReadOnly Property TipoSubsidiado_Normal_Plazo As ClsCampoTextos
        ReadOnly Property TipoSubsidiado_Normal_Porcentaje As ClsCampoTextos
        ReadOnly Property TipoSubsidiado_Reforzado_Plazo As ClsCampoTextos

    End Interface

End Namespace
