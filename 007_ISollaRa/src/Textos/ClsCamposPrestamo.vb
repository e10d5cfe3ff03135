Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Interfaz de Campos de constantes de la escritura
''' </summary>
<Guid("AF204D02-4661-4CB2-AC8A-6A94735F16F0")>
Public Interface ClsCamposPrestamo
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Members are listed alphabetically. If exposed to COM under the fixed Guid, the declared
    ''' order is the binary layout, so a new loan field goes at the end.
    ''' </summary>
    ReadOnly Property AEDE_Basica() As ClsCampoTextos
    ''' <summary>
    ''' Basica and Especial sit side by side as a pair; a template that shows one usually needs the
    ''' other from the same object, since the interface gives them no shared parent.
    ''' </summary>
    ReadOnly Property AEDE_Especial() As ClsCampoTextos
    ''' <summary>
    ''' The Amortizacion_ group holds the term twice, as Plazo_Anios and Plazo_Meses, and the
    ''' frequency twice, as Periodicidad and NumPagosAnuales; nothing here ties each pair together,
    ''' so the implementing object must keep them consistent.
    ''' </summary>
    ReadOnly Property Amortizacion_Carencia_Meses() As ClsCampoTextos
    ReadOnly Property Amortizacion_FactorCrecimiento() As ClsCampoTextos
    ReadOnly Property Amortizacion_FechaFinal() As ClsCampoTextos
    ReadOnly Property Amortizacion_NumPagosAnuales() As ClsCampoTextos
    ReadOnly Property Amortizacion_Periodicidad() As ClsCampoTextos
    ReadOnly Property Amortizacion_Plazo_Anios() As ClsCampoTextos
    ReadOnly Property Amortizacion_Plazo_Meses() As ClsCampoTextos
    ''' <summary>
    ''' The system travels as a _Codigo and _Texto pair: the code suits conditions in templates, the
    ''' text suits printing; rename or move both together.
    ''' </summary>
    ReadOnly Property Amortizacion_Sistema_Codigo() As ClsCampoTextos
    ReadOnly Property Amortizacion_Sistema_Texto() As ClsCampoTextos
    ''' <summary>
    ''' The partial cancellation group has both a maximum and a minimum amount plus an end date,
    ''' while the total cancellation group below has only a minimum, so the two groups are not
    ''' symmetric and a template cannot swap prefixes blindly.
    ''' </summary>
    ReadOnly Property CancelacionParcial_CtdMaxima() As ClsCampoTextos
    ReadOnly Property CancelacionParcial_CtdMinima() As ClsCampoTextos
    ReadOnly Property CancelacionParcial_FechaHasta() As ClsCampoTextos
    ReadOnly Property CancelacionParcial_Hipotesis_Codigo() As ClsCampoTextos
    ReadOnly Property CancelacionParcial_Hipotesis_Texto() As ClsCampoTextos
    ReadOnly Property CancelacionParcial_Porcentaje() As ClsCampoTextos
    ReadOnly Property CancelacionTotal_CtdMinima() As ClsCampoTextos
    ReadOnly Property CancelacionTotal_Hipotesis_Codigo() As ClsCampoTextos
    ReadOnly Property CancelacionTotal_Hipotesis_Texto() As ClsCampoTextos
    ReadOnly Property CancelacionTotal_Porcentaje() As ClsCampoTextos
    ''' <summary>
    ''' Amounts, rates, dates and codes are all typed ClsCampoTextos. Nothing here makes them
    ''' numbers or dates, so formatting comes from the field object.
    ''' </summary>
    ReadOnly Property Capital() As ClsCampoTextos
    ReadOnly Property ComisionApertura_Cantidad() As ClsCampoTextos
    ReadOnly Property ComisionApertura_CantidadMinima() As ClsCampoTextos
    ReadOnly Property ComisionApertura_Porcentaje() As ClsCampoTextos
    ReadOnly Property Comisiones_ComisionDisponibilidad() As ClsCampoTextos
    ReadOnly Property Comisiones_GastosComisionCambio() As ClsCampoTextos
    ReadOnly Property Comisiones_GastosExcedidos() As ClsCampoTextos
    ReadOnly Property Comisiones_GastosPenalizacion() As ClsCampoTextos
    ReadOnly Property Comisiones_ReclamacionPosDeudoras() As ClsCampoTextos
    ''' <summary>
    ''' Cuota_ (singular) and Cuotas_ (plural) are distinct prefixes that sort apart, so a search on
    ''' one prefix misses the other's members.
    ''' </summary>
    ReadOnly Property Cuota_Amortizacion() As ClsCampoTextos
    ReadOnly Property Cuota_Carencia() As ClsCampoTextos
    ReadOnly Property Cuota_Intereses() As ClsCampoTextos
    ReadOnly Property Cuotas_FechaPrimera() As ClsCampoTextos
    ReadOnly Property Cuotas_Importe() As ClsCampoTextos
    ReadOnly Property Cuotas_Numero() As ClsCampoTextos
    ''' <summary>
    ''' Here the code uses a Cod prefix instead of the _Codigo suffix used elsewhere, so a search by
    ''' suffix will not find this code/text pair.
    ''' </summary>
    ReadOnly Property Disposicion_CodFormaEntrega() As ClsCampoTextos
    ReadOnly Property Disposicion_FormaEntrega() As ClsCampoTextos
    ReadOnly Property Disposicion_NumDoc() As ClsCampoTextos
    ReadOnly Property Disposicion_Plazos() As ClsCampoTextos
    ReadOnly Property Estudio() As ClsCampoTextos
    ReadOnly Property Fecha_Apertura() As ClsCampoTextos
    ReadOnly Property Fecha_Inicio() As ClsCampoTextos
    ReadOnly Property Finalidad() As ClsCampoTextos
    ReadOnly Property Finalidad_Codigo() As ClsCampoTextos
    ReadOnly Property Id_Operacion() As ClsCampoTextos
    ''' <summary>
    ''' Interes_ pairs codes with the same Cod-prefix style, and the reference index and its spread
    ''' appear in Principal and Sustitutivo variants that are separate members, so a template must
    ''' choose explicitly which one to print.
    ''' </summary>
    ReadOnly Property Interes_Clase() As ClsCampoTextos
    ReadOnly Property Interes_CodClase() As ClsCampoTextos
    ReadOnly Property Interes_CodIndiceRef_Principal() As ClsCampoTextos
    ReadOnly Property Interes_CodIndiceRef_Sustitutivo() As ClsCampoTextos
    ReadOnly Property Interes_Diferencial_Sustitutivo() As ClsCampoTextos
    ReadOnly Property Interes_DiferencialFijo() As ClsCampoTextos
    ReadOnly Property Interes_IndiceReferencia_Principal() As ClsCampoTextos
    ReadOnly Property Interes_IndiceReferencia_Sustitutivo() As ClsCampoTextos
    ReadOnly Property Interes_Redondeo() As ClsCampoTextos
    ReadOnly Property Interes_Referencial() As ClsCampoTextos
    ReadOnly Property Interes_Referencial_Sustitutivo() As ClsCampoTextos
    ''' <summary>
    ''' Maximo and Minimo bound the revised rate, but as text fields nothing in the interface checks
    ''' that the minimum does not exceed the maximum.
    ''' </summary>
    ReadOnly Property Interes_Revisado() As ClsCampoTextos
    ReadOnly Property Interes_Revisado_Maximo() As ClsCampoTextos
    ReadOnly Property Interes_Revisado_Minimo() As ClsCampoTextos
    ReadOnly Property ModificacionCondiciones_CMinima() As ClsCampoTextos
    ReadOnly Property ModificacionCondiciones_Porcentaje() As ClsCampoTextos
    ''' <summary>
    ''' Moneda, Moneda_Cambio and Moneda_Codigo split name, rate and code; the amounts in this
    ''' interface carry no currency of their own.
    ''' </summary>
    ReadOnly Property Moneda() As ClsCampoTextos
    ReadOnly Property Moneda_Cambio() As ClsCampoTextos
    ReadOnly Property Moneda_Codigo() As ClsCampoTextos
    ReadOnly Property Oficina_Codigo() As ClsCampoTextos
    ReadOnly Property Oficina_Direccion() As ClsCampoTextos
    ReadOnly Property Otras() As ClsCampoTextos
    ''' <summary>
    ''' Each Resp_ item comes as a _Cantidad and _Porcentaje pair. A new item should follow the same
    ''' pair shape so templates can show either figure.
    ''' </summary>
    ReadOnly Property Resp_CostasGastosJudiciales_Cantidad() As ClsCampoTextos
    ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje() As ClsCampoTextos
    ReadOnly Property Resp_ExtraJudiciales_Cantidad() As ClsCampoTextos
    ReadOnly Property Resp_ExtraJudiciales_Porcentaje() As ClsCampoTextos
    ReadOnly Property Resp_InteresesMoratorios_Cantidad() As ClsCampoTextos
    ReadOnly Property Resp_InteresesMoratorios_Porcentaje() As ClsCampoTextos
    ReadOnly Property Resp_InteresesRemuneratorios_Cantidad() As ClsCampoTextos
    ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje() As ClsCampoTextos
    ReadOnly Property Resp_PrestacionesAccesorias_Cantidad() As ClsCampoTextos
    ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje() As ClsCampoTextos
    ''' <summary>
    ''' Resp_Tasacion is a single member and does not follow the _Cantidad/_Porcentaje pair shape of
    ''' the other Resp_ items.
    ''' </summary>
    ReadOnly Property Resp_Tasacion() As ClsCampoTextos
    ''' <summary>
    ''' Revision_ keeps the first revision (date and months until it) apart from later ones (date,
    ''' payments per year, periodicity), mirroring the Amortizacion_ frequency pair.
    ''' </summary>
    ReadOnly Property Revision_Primera_Fecha() As ClsCampoTextos
    ReadOnly Property Revision_Primera_MesesHasta() As ClsCampoTextos
    ReadOnly Property Revision_Sucesivas_Fecha() As ClsCampoTextos
    ReadOnly Property Revision_Sucesivas_NumPagosAnuales() As ClsCampoTextos
    ReadOnly Property Revision_Sucesivas_Periodicidad() As ClsCampoTextos
    ''' <summary>
    ''' The member name is spelled as it stands; since callers bind by name, renaming it breaks
    ''' every template and COM client that uses it.
    ''' </summary>
    ReadOnly Property SubrogacionDeudor_CandidadMinima() As ClsCampoTextos
    ReadOnly Property SubrogacionDeudor_Porcentaje() As ClsCampoTextos
    ReadOnly Property Tae() As ClsCampoTextos
    ReadOnly Property Tasacion_Fecha() As ClsCampoTextos
    ReadOnly Property Tasacion_Importe() As ClsCampoTextos
    ReadOnly Property Tasacion_Sociedad_Codigo() As ClsCampoTextos
    ReadOnly Property Tasacion_Sociedad_Texto() As ClsCampoTextos
    ''' <summary>
    ''' TipoInteres stands outside the Interes_ prefix, so it sorts away from the other rate
    ''' members.
    ''' </summary>
    ReadOnly Property TipoInteres() As ClsCampoTextos
    ''' <summary>
    ''' The moratorium rate comes as a code, percentage and text trio, one more than the usual
    ''' code/text pair.
    ''' </summary>
    ReadOnly Property TipoMoratorio_Codigo() As ClsCampoTextos
    ReadOnly Property TipoMoratorio_Porcentaje() As ClsCampoTextos
    ReadOnly Property TipoMoratorio_Texto() As ClsCampoTextos
    ''' <summary>
    ''' TipoSubsidiado_ members are named by tier and then by _Plazo or _Porcentaje, so tiers sort
    ''' in alphabetical order rather than by level.
    ''' </summary>
    ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo() As ClsCampoTextos
    ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje() As ClsCampoTextos
    ReadOnly Property TipoSubsidiado_Normal_Plazo() As ClsCampoTextos
    ReadOnly Property TipoSubsidiado_Normal_Porcentaje() As ClsCampoTextos
    ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As ClsCampoTextos

End Interface
End Namespace
