' Declares the loan field set as an ICamposTextos extension: the shared lookup, count, enumeration
' and setting members are re-declared with Shadows, and one hundred read-only properties each
' return one ICampoTextos. Callers either take a typed property or go through the default indexer
' by name and CampoPorId by Short id. An implementer must cover both the shadowed declarations
' here and the inherited ones in ICamposTextos; one member may satisfy both by naming each in its
' Implements clause. The Guid attribute pins the COM identity, so the declared member order is
' part of the contract seen by early-bound COM clients.
Imports IBelneTro
Imports IBelneTro.config.datacarga

Namespace Textos
''' <summary>
''' This Guid differs from those on the sibling field-set interfaces, which lets a COM client query
''' for this interface separately from ICamposTextos and the others.
''' </summary>
<System.Runtime.InteropServices.Guid("298B44E8-4316-4CA6-8377-E2CDEA239379")> _
Public Interface ICamposPrestamo
    Inherits ICamposTextos

    ''' <summary>
    ''' Re-declared here so that code holding an ICamposPrestamo reference sees the setting without
    ''' a cast to ICamposTextos; it stays the only writable member.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    ''' <summary>
    ''' Default makes prestamo("Capital") shorthand for this property on an ICamposPrestamo
    ''' reference. The matching rules for an unknown or differently cased name belong to the
    ''' implementing class.
    ''' </summary>
    Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "TextosPrestamo"
    ''' <summary>
    ''' The hundred members of this region run in roughly alphabetical order by name. Adding a
    ''' member in the middle rather than at the end shifts the slot of every later member for
    ''' early-bound COM clients.
    ''' </summary>
    ReadOnly Property AEDE_Basica() As ICampoTextos
    ReadOnly Property AEDE_Especial() As ICampoTextos
    ''' <summary>
    ''' Amortization members split duration into _Plazo_Anios and _Plazo_Meses, and the schedule
    ''' into _NumPagosAnuales and _Periodicidad, each a separate field object. Nothing in this
    ''' contract keeps a pair consistent; any agreement between them is up to the implementing class
    ''' or its callers.
    ''' </summary>
    ReadOnly Property Amortizacion_Carencia_Meses() As ICampoTextos
    ReadOnly Property Amortizacion_FactorCrecimiento() As ICampoTextos
    ReadOnly Property Amortizacion_FechaFinal() As ICampoTextos
    ReadOnly Property Amortizacion_NumPagosAnuales() As ICampoTextos
    ReadOnly Property Amortizacion_Periodicidad() As ICampoTextos
    ReadOnly Property Amortizacion_Plazo_Anios() As ICampoTextos
    ReadOnly Property Amortizacion_Plazo_Meses() As ICampoTextos
    ''' <summary>
    ''' The _Codigo and _Texto pairs are independent members, as here and under
    ''' CancelacionParcial_Hipotesis, CancelacionTotal_Hipotesis, Tasacion_Sociedad and
    ''' TipoMoratorio.
    ''' </summary>
    ReadOnly Property Amortizacion_Sistema_Codigo() As ICampoTextos
    ReadOnly Property Amortizacion_Sistema_Texto() As ICampoTextos
    ReadOnly Property CancelacionParcial_CtdMaxima() As ICampoTextos
    ReadOnly Property CancelacionParcial_CtdMinima() As ICampoTextos
    ReadOnly Property CancelacionParcial_FechaHasta() As ICampoTextos
    ReadOnly Property CancelacionParcial_Hipotesis_Codigo() As ICampoTextos
    ReadOnly Property CancelacionParcial_Hipotesis_Texto() As ICampoTextos
    ReadOnly Property CancelacionParcial_Porcentaje() As ICampoTextos
    ReadOnly Property CancelacionTotal_CtdMinima() As ICampoTextos
    ReadOnly Property CancelacionTotal_Hipotesis_Codigo() As ICampoTextos
    ReadOnly Property CancelacionTotal_Hipotesis_Texto() As ICampoTextos
    ReadOnly Property CancelacionTotal_Porcentaje() As ICampoTextos
    ReadOnly Property Capital() As ICampoTextos
    ReadOnly Property ComisionApertura_Cantidad() As ICampoTextos
    ReadOnly Property ComisionApertura_CantidadMinima() As ICampoTextos
    ReadOnly Property ComisionApertura_Porcentaje() As ICampoTextos
    ReadOnly Property Comisiones_ComisionDisponibilidad() As ICampoTextos
    ReadOnly Property Comisiones_GastosComisionCambio() As ICampoTextos
    ReadOnly Property Comisiones_GastosExcedidos() As ICampoTextos
    ReadOnly Property Comisiones_GastosPenalizacion() As ICampoTextos
    ReadOnly Property Comisiones_ReclamacionPosDeudoras() As ICampoTextos
    ReadOnly Property Cuota_Amortizacion() As ICampoTextos
    ReadOnly Property Cuota_Carencia() As ICampoTextos
    ReadOnly Property Cuota_Intereses() As ICampoTextos
    ReadOnly Property Cuotas_FechaPrimera() As ICampoTextos
    ReadOnly Property Cuotas_Importe() As ICampoTextos
    ReadOnly Property Cuotas_Numero() As ICampoTextos
    ReadOnly Property Disposicion_CodFormaEntrega() As ICampoTextos
    ReadOnly Property Disposicion_FormaEntrega() As ICampoTextos
    ReadOnly Property Disposicion_NumDoc() As ICampoTextos
    ReadOnly Property Disposicion_Plazos() As ICampoTextos
    ReadOnly Property Estudio() As ICampoTextos
    ReadOnly Property Fecha_Apertura() As ICampoTextos
    ReadOnly Property Fecha_Inicio() As ICampoTextos
    ReadOnly Property Finalidad() As ICampoTextos
    ReadOnly Property Finalidad_Codigo() As ICampoTextos
    ReadOnly Property Id_Operacion() As ICampoTextos
    ReadOnly Property Interes_Clase() As ICampoTextos
    ReadOnly Property Interes_CodClase() As ICampoTextos
    ''' <summary>
    ''' The _Principal and _Sustitutivo variants each come in a CodIndiceRef form and an
    ''' IndiceReferencia form, giving four separate members for the reference index.
    ''' </summary>
    ReadOnly Property Interes_CodIndiceRef_Principal() As ICampoTextos
    ReadOnly Property Interes_CodIndiceRef_Sustitutivo() As ICampoTextos
    ReadOnly Property Interes_Diferencial_Sustitutivo() As ICampoTextos
    ReadOnly Property Interes_DiferencialFijo() As ICampoTextos
    ReadOnly Property Interes_IndiceReferencia_Principal() As ICampoTextos
    ReadOnly Property Interes_IndiceReferencia_Sustitutivo() As ICampoTextos
    ReadOnly Property Interes_Redondeo() As ICampoTextos
    ReadOnly Property Interes_Referencial() As ICampoTextos
    ReadOnly Property Interes_Referencial_Sustitutivo() As ICampoTextos
    ReadOnly Property Interes_Revisado() As ICampoTextos
    ReadOnly Property Interes_Revisado_Maximo() As ICampoTextos
    ReadOnly Property Interes_Revisado_Minimo() As ICampoTextos
    ReadOnly Property ModificacionCondiciones_CMinima() As ICampoTextos
    ReadOnly Property ModificacionCondiciones_Porcentaje() As ICampoTextos
    ReadOnly Property Moneda() As ICampoTextos
    ReadOnly Property Moneda_Cambio() As ICampoTextos
    ReadOnly Property Moneda_Codigo() As ICampoTextos
    ReadOnly Property Oficina_Codigo() As ICampoTextos
    ReadOnly Property Oficina_Direccion() As ICampoTextos
    ReadOnly Property Otras() As ICampoTextos
    ''' <summary>
    ''' Each Resp_ heading except Resp_Tasacion comes as a _Cantidad and _Porcentaje pair, five
    ''' pairs in all, declared as ten independent members.
    ''' </summary>
    ReadOnly Property Resp_CostasGastosJudiciales_Cantidad() As ICampoTextos
    ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje() As ICampoTextos
    ReadOnly Property Resp_ExtraJudiciales_Cantidad() As ICampoTextos
    ReadOnly Property Resp_ExtraJudiciales_Porcentaje() As ICampoTextos
    ReadOnly Property Resp_InteresesMoratorios_Cantidad() As ICampoTextos
    ReadOnly Property Resp_InteresesMoratorios_Porcentaje() As ICampoTextos
    ReadOnly Property Resp_InteresesRemuneratorios_Cantidad() As ICampoTextos
    ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje() As ICampoTextos
    ReadOnly Property Resp_PrestacionesAccesorias_Cantidad() As ICampoTextos
    ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje() As ICampoTextos
    ReadOnly Property Resp_Tasacion() As ICampoTextos
    ReadOnly Property Revision_Primera_Fecha() As ICampoTextos
    ReadOnly Property Revision_Primera_MesesHasta() As ICampoTextos
    ReadOnly Property Revision_Sucesivas_Fecha() As ICampoTextos
    ReadOnly Property Revision_Sucesivas_NumPagosAnuales() As ICampoTextos
    ReadOnly Property Revision_Sucesivas_Periodicidad() As ICampoTextos
    ReadOnly Property SubrogacionDeudor_CandidadMinima() As ICampoTextos
    ReadOnly Property SubrogacionDeudor_Porcentaje() As ICampoTextos
    ReadOnly Property Tae() As ICampoTextos
    ReadOnly Property Tasacion_Fecha() As ICampoTextos
    ReadOnly Property Tasacion_Importe() As ICampoTextos
    ReadOnly Property Tasacion_Sociedad_Codigo() As ICampoTextos
    ReadOnly Property Tasacion_Sociedad_Texto() As ICampoTextos
    ReadOnly Property TipoInteres() As ICampoTextos
    ReadOnly Property TipoMoratorio_Codigo() As ICampoTextos
    ReadOnly Property TipoMoratorio_Porcentaje() As ICampoTextos
    ReadOnly Property TipoMoratorio_Texto() As ICampoTextos
    ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo() As ICampoTextos
    ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje() As ICampoTextos
    ReadOnly Property TipoSubsidiado_Normal_Plazo() As ICampoTextos
    ReadOnly Property TipoSubsidiado_Normal_Porcentaje() As ICampoTextos
    ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As ICampoTextos
#End Region

End Interface
End Namespace
