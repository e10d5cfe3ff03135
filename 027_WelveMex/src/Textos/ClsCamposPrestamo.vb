Option Strict On
Option Explicit On
Imports IWelveMex.Textos

Namespace Textos
''' <summary>
''' Field collection of loans (Prestamo.ini): each property is the field of its name in the file.
''' </summary>
<ComClass()> _
Public Class ClsCamposPrestamo
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposPrestamo

    ''' <summary>
    ''' Adds nothing to construction. The link and ini objects are handed to the base, which owns
    ''' all the fields this loan collection exposes.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Redeclared with Shadows only to satisfy the Implements clause. Get and Set both go to the
    ''' base property, so there is one shared flag whichever reference type the caller uses.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposPrestamo.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' Overriding here means every named loan property below, which calls CampoPorNombre
    ''' unqualified, is routed through this member before reaching the base. Changing this one
    ''' method changes the behaviour of all of them.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' Passes the Short id to the base untouched. Validation of the id, and the result for an
    ''' unknown one, belong to the base.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' Returns the base count, which is independent of how many named properties this class
    ''' declares. Keys without a named property still count if the base holds them.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposPrestamo.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Creates a fresh ClsConstantesCampos on each read and returns its C_TIPOPRE member. This is
    ''' the one value that differs from the parties collection, which returns C_TIPOOTO through the
    ''' same pattern.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposPrestamo.ConstanteAsociada
        Get
            Return (New ClsConstantesCampos).C_TIPOPRE
        End Get
    End Property

#Region "Campos de la Clase"
    ''' <summary>
    ''' Each property in this region returns CampoPorNombre with a literal equal to its own name.
    ''' The string is the real key, so it must keep matching the base's field names even if the
    ''' property is renamed. A typo compiles and only surfaces when the lookup runs.
    ''' </summary>
    Public ReadOnly Property AEDE_Basica() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.AEDE_Basica
        Get
            Return CampoPorNombre("AEDE_Basica")
        End Get
    End Property
    Public ReadOnly Property AEDE_Especial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.AEDE_Especial
        Get
            Return CampoPorNombre("AEDE_Especial")
        End Get
    End Property
    ''' <summary>
    ''' The Amortizacion_* keys are read one by one, with no arithmetic in this class. For example,
    ''' writing 30 under Amortizacion_Plazo_Anios leaves Amortizacion_Plazo_Meses exactly as it was,
    ''' unless the caller updates it too.
    ''' </summary>
    Public ReadOnly Property Amortizacion_Carencia_Meses() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_Carencia_Meses
        Get
            Return CampoPorNombre("Amortizacion_Carencia_Meses")
        End Get
    End Property
    Public ReadOnly Property Amortizacion_FactorCrecimiento() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_FactorCrecimiento
        Get
            Return CampoPorNombre("Amortizacion_FactorCrecimiento")
        End Get
    End Property
    Public ReadOnly Property Amortizacion_FechaFinal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_FechaFinal
        Get
            Return CampoPorNombre("Amortizacion_FechaFinal")
        End Get
    End Property
    ''' <summary>
    ''' Amortizacion_NumPagosAnuales and Amortizacion_Periodicidad are two independent fields.
    ''' Nothing here checks that they agree, such as 12 payments against a monthly period.
    ''' </summary>
    Public ReadOnly Property Amortizacion_NumPagosAnuales() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_NumPagosAnuales
        Get
            Return CampoPorNombre("Amortizacion_NumPagosAnuales")
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Periodicidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_Periodicidad
        Get
            Return CampoPorNombre("Amortizacion_Periodicidad")
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Plazo_Anios() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_Plazo_Anios
        Get
            Return CampoPorNombre("Amortizacion_Plazo_Anios")
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Plazo_Meses() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_Plazo_Meses
        Get
            Return CampoPorNombre("Amortizacion_Plazo_Meses")
        End Get
    End Property
    ''' <summary>
    ''' The _Codigo/_Texto suffix pairs, here and in CancelacionParcial_Hipotesis,
    ''' CancelacionTotal_Hipotesis, Tasacion_Sociedad and TipoMoratorio, are separate keys. Updating
    ''' the code field does not refresh the text field through this class.
    ''' </summary>
    Public ReadOnly Property Amortizacion_Sistema_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_Sistema_Codigo
        Get
            Return CampoPorNombre("Amortizacion_Sistema_Codigo")
        End Get
    End Property
    Public ReadOnly Property Amortizacion_Sistema_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Amortizacion_Sistema_Texto
        Get
            Return CampoPorNombre("Amortizacion_Sistema_Texto")
        End Get
    End Property
    ''' <summary>
    ''' The CancelacionParcial_* and CancelacionTotal_* groups share suffixes such as _Porcentaje
    ''' and _Hipotesis_Codigo, but the prefixes make them distinct keys. A value read from one group
    ''' says nothing about the other.
    ''' </summary>
    Public ReadOnly Property CancelacionParcial_CtdMaxima() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionParcial_CtdMaxima
        Get
            Return CampoPorNombre("CancelacionParcial_CtdMaxima")
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_CtdMinima() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionParcial_CtdMinima
        Get
            Return CampoPorNombre("CancelacionParcial_CtdMinima")
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_FechaHasta() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionParcial_FechaHasta
        Get
            Return CampoPorNombre("CancelacionParcial_FechaHasta")
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_Hipotesis_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionParcial_Hipotesis_Codigo
        Get
            Return CampoPorNombre("CancelacionParcial_Hipotesis_Codigo")
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_Hipotesis_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionParcial_Hipotesis_Texto
        Get
            Return CampoPorNombre("CancelacionParcial_Hipotesis_Texto")
        End Get
    End Property
    Public ReadOnly Property CancelacionParcial_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionParcial_Porcentaje
        Get
            Return CampoPorNombre("CancelacionParcial_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property CancelacionTotal_CtdMinima() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionTotal_CtdMinima
        Get
            Return CampoPorNombre("CancelacionTotal_CtdMinima")
        End Get
    End Property
    Public ReadOnly Property CancelacionTotal_Hipotesis_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionTotal_Hipotesis_Codigo
        Get
            Return CampoPorNombre("CancelacionTotal_Hipotesis_Codigo")
        End Get
    End Property
    Public ReadOnly Property CancelacionTotal_Hipotesis_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionTotal_Hipotesis_Texto
        Get
            Return CampoPorNombre("CancelacionTotal_Hipotesis_Texto")
        End Get
    End Property
    Public ReadOnly Property CancelacionTotal_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.CancelacionTotal_Porcentaje
        Get
            Return CampoPorNombre("CancelacionTotal_Porcentaje")
        End Get
    End Property
    ''' <summary>
    ''' "Capital" is a single-word key with no prefix. No other property in this class reads or
    ''' depends on it.
    ''' </summary>
    Public ReadOnly Property Capital() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Capital
        Get
            Return CampoPorNombre("Capital")
        End Get
    End Property
    ''' <summary>
    ''' The ComisionApertura_* fields (Cantidad, CantidadMinima, Porcentaje) are not cross-checked
    ''' or computed from one another here. Any relation between an amount and its minimum is outside
    ''' this class.
    ''' </summary>
    Public ReadOnly Property ComisionApertura_Cantidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.ComisionApertura_Cantidad
        Get
            Return CampoPorNombre("ComisionApertura_Cantidad")
        End Get
    End Property
    Public ReadOnly Property ComisionApertura_CantidadMinima() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.ComisionApertura_CantidadMinima
        Get
            Return CampoPorNombre("ComisionApertura_CantidadMinima")
        End Get
    End Property
    Public ReadOnly Property ComisionApertura_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.ComisionApertura_Porcentaje
        Get
            Return CampoPorNombre("ComisionApertura_Porcentaje")
        End Get
    End Property
    ''' <summary>
    ''' The Comisiones_* keys each name one item under the same prefix. They are looked up
    ''' independently of the ComisionApertura_* group above.
    ''' </summary>
    Public ReadOnly Property Comisiones_ComisionDisponibilidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Comisiones_ComisionDisponibilidad
        Get
            Return CampoPorNombre("Comisiones_ComisionDisponibilidad")
        End Get
    End Property
    Public ReadOnly Property Comisiones_GastosComisionCambio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Comisiones_GastosComisionCambio
        Get
            Return CampoPorNombre("Comisiones_GastosComisionCambio")
        End Get
    End Property
    Public ReadOnly Property Comisiones_GastosExcedidos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Comisiones_GastosExcedidos
        Get
            Return CampoPorNombre("Comisiones_GastosExcedidos")
        End Get
    End Property
    Public ReadOnly Property Comisiones_GastosPenalizacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Comisiones_GastosPenalizacion
        Get
            Return CampoPorNombre("Comisiones_GastosPenalizacion")
        End Get
    End Property
    Public ReadOnly Property Comisiones_ReclamacionPosDeudoras() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Comisiones_ReclamacionPosDeudoras
        Get
            Return CampoPorNombre("Comisiones_ReclamacionPosDeudoras")
        End Get
    End Property
    ''' <summary>
    ''' Cuota_ (singular) and Cuotas_ (plural) are different prefixes. A lookup with the wrong form
    ''' targets another key, so the literals must stay exactly as written.
    ''' </summary>
    Public ReadOnly Property Cuota_Amortizacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Cuota_Amortizacion
        Get
            Return CampoPorNombre("Cuota_Amortizacion")
        End Get
    End Property
    Public ReadOnly Property Cuota_Carencia() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Cuota_Carencia
        Get
            Return CampoPorNombre("Cuota_Carencia")
        End Get
    End Property
    Public ReadOnly Property Cuota_Intereses() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Cuota_Intereses
        Get
            Return CampoPorNombre("Cuota_Intereses")
        End Get
    End Property
    Public ReadOnly Property Cuotas_FechaPrimera() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Cuotas_FechaPrimera
        Get
            Return CampoPorNombre("Cuotas_FechaPrimera")
        End Get
    End Property
    Public ReadOnly Property Cuotas_Importe() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Cuotas_Importe
        Get
            Return CampoPorNombre("Cuotas_Importe")
        End Get
    End Property
    Public ReadOnly Property Cuotas_Numero() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Cuotas_Numero
        Get
            Return CampoPorNombre("Cuotas_Numero")
        End Get
    End Property
    ''' <summary>
    ''' In this group the code field is named Disposicion_CodFormaEntrega, with Cod as a prefix,
    ''' rather than a _Codigo suffix. The literal must follow this form as shown.
    ''' </summary>
    Public ReadOnly Property Disposicion_CodFormaEntrega() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Disposicion_CodFormaEntrega
        Get
            Return CampoPorNombre("Disposicion_CodFormaEntrega")
        End Get
    End Property
    Public ReadOnly Property Disposicion_FormaEntrega() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Disposicion_FormaEntrega
        Get
            Return CampoPorNombre("Disposicion_FormaEntrega")
        End Get
    End Property
    Public ReadOnly Property Disposicion_NumDoc() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Disposicion_NumDoc
        Get
            Return CampoPorNombre("Disposicion_NumDoc")
        End Get
    End Property
    Public ReadOnly Property Disposicion_Plazos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Disposicion_Plazos
        Get
            Return CampoPorNombre("Disposicion_Plazos")
        End Get
    End Property
    Public ReadOnly Property Estudio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Estudio
        Get
            Return CampoPorNombre("Estudio")
        End Get
    End Property
    Public ReadOnly Property Fecha_Apertura() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Fecha_Apertura
        Get
            Return CampoPorNombre("Fecha_Apertura")
        End Get
    End Property
    Public ReadOnly Property Fecha_Inicio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Fecha_Inicio
        Get
            Return CampoPorNombre("Fecha_Inicio")
        End Get
    End Property
    ''' <summary>
    ''' Finalidad and Finalidad_Codigo are both read by name. The plain key holds whatever the base
    ''' stores under "Finalidad", and nothing is derived from the code here.
    ''' </summary>
    Public ReadOnly Property Finalidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Finalidad
        Get
            Return CampoPorNombre("Finalidad")
        End Get
    End Property
    Public ReadOnly Property Finalidad_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Finalidad_Codigo
        Get
            Return CampoPorNombre("Finalidad_Codigo")
        End Get
    End Property
    ''' <summary>
    ''' Id_Operacion is returned like any other field. This class gives it no special role in
    ''' lookups or enumeration.
    ''' </summary>
    Public ReadOnly Property Id_Operacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Id_Operacion
        Get
            Return CampoPorNombre("Id_Operacion")
        End Get
    End Property
    Public ReadOnly Property Interes_Clase() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Clase
        Get
            Return CampoPorNombre("Interes_Clase")
        End Get
    End Property
    Public ReadOnly Property Interes_CodClase() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_CodClase
        Get
            Return CampoPorNombre("Interes_CodClase")
        End Get
    End Property
    ''' <summary>
    ''' The Interes_* keys come in Principal and Sustitutivo variants, for the index code, the index
    ''' and the referential value. Each variant is its own lookup, so reading the principal field
    ''' never falls back to the substitute one here.
    ''' </summary>
    Public ReadOnly Property Interes_CodIndiceRef_Principal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_CodIndiceRef_Principal
        Get
            Return CampoPorNombre("Interes_CodIndiceRef_Principal")
        End Get
    End Property
    Public ReadOnly Property Interes_CodIndiceRef_Sustitutivo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_CodIndiceRef_Sustitutivo
        Get
            Return CampoPorNombre("Interes_CodIndiceRef_Sustitutivo")
        End Get
    End Property
    Public ReadOnly Property Interes_Diferencial_Sustitutivo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Diferencial_Sustitutivo
        Get
            Return CampoPorNombre("Interes_Diferencial_Sustitutivo")
        End Get
    End Property
    Public ReadOnly Property Interes_DiferencialFijo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_DiferencialFijo
        Get
            Return CampoPorNombre("Interes_DiferencialFijo")
        End Get
    End Property
    Public ReadOnly Property Interes_IndiceReferencia_Principal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_IndiceReferencia_Principal
        Get
            Return CampoPorNombre("Interes_IndiceReferencia_Principal")
        End Get
    End Property
    Public ReadOnly Property Interes_IndiceReferencia_Sustitutivo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_IndiceReferencia_Sustitutivo
        Get
            Return CampoPorNombre("Interes_IndiceReferencia_Sustitutivo")
        End Get
    End Property
    ''' <summary>
    ''' Interes_Redondeo is returned as a field object only. No rounding is applied by this class to
    ''' any other interest value.
    ''' </summary>
    Public ReadOnly Property Interes_Redondeo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Redondeo
        Get
            Return CampoPorNombre("Interes_Redondeo")
        End Get
    End Property
    Public ReadOnly Property Interes_Referencial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Referencial
        Get
            Return CampoPorNombre("Interes_Referencial")
        End Get
    End Property
    Public ReadOnly Property Interes_Referencial_Sustitutivo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Referencial_Sustitutivo
        Get
            Return CampoPorNombre("Interes_Referencial_Sustitutivo")
        End Get
    End Property
    ''' <summary>
    ''' Interes_Revisado, Interes_Revisado_Maximo and Interes_Revisado_Minimo are three separate
    ''' lookups. Nothing here keeps the revised value between the two bounds.
    ''' </summary>
    Public ReadOnly Property Interes_Revisado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Revisado
        Get
            Return CampoPorNombre("Interes_Revisado")
        End Get
    End Property
    Public ReadOnly Property Interes_Revisado_Maximo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Revisado_Maximo
        Get
            Return CampoPorNombre("Interes_Revisado_Maximo")
        End Get
    End Property
    Public ReadOnly Property Interes_Revisado_Minimo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Interes_Revisado_Minimo
        Get
            Return CampoPorNombre("Interes_Revisado_Minimo")
        End Get
    End Property
    Public ReadOnly Property ModificacionCondiciones_CMinima() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.ModificacionCondiciones_CMinima
        Get
            Return CampoPorNombre("ModificacionCondiciones_CMinima")
        End Get
    End Property
    Public ReadOnly Property ModificacionCondiciones_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.ModificacionCondiciones_Porcentaje
        Get
            Return CampoPorNombre("ModificacionCondiciones_Porcentaje")
        End Get
    End Property
    ''' <summary>
    ''' Moneda, Moneda_Cambio and Moneda_Codigo are independent. No conversion using Moneda_Cambio
    ''' happens in this class.
    ''' </summary>
    Public ReadOnly Property Moneda() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Moneda
        Get
            Return CampoPorNombre("Moneda")
        End Get
    End Property
    Public ReadOnly Property Moneda_Cambio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Moneda_Cambio
        Get
            Return CampoPorNombre("Moneda_Cambio")
        End Get
    End Property
    Public ReadOnly Property Moneda_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Moneda_Codigo
        Get
            Return CampoPorNombre("Moneda_Codigo")
        End Get
    End Property
    ''' <summary>
    ''' The office code and address are separate keys. Neither lookup is resolved from the other.
    ''' </summary>
    Public ReadOnly Property Oficina_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Oficina_Codigo
        Get
            Return CampoPorNombre("Oficina_Codigo")
        End Get
    End Property
    Public ReadOnly Property Oficina_Direccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Oficina_Direccion
        Get
            Return CampoPorNombre("Oficina_Direccion")
        End Get
    End Property
    Public ReadOnly Property Otras() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Otras
        Get
            Return CampoPorNombre("Otras")
        End Get
    End Property
    ''' <summary>
    ''' Each Resp_* item has a _Cantidad and a _Porcentaje key, read separately. A percentage is
    ''' never turned into an amount here; for instance, changing Resp_InteresesMoratorios_Porcentaje
    ''' leaves Resp_InteresesMoratorios_Cantidad unchanged.
    ''' </summary>
    Public ReadOnly Property Resp_CostasGastosJudiciales_Cantidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_CostasGastosJudiciales_Cantidad
        Get
            Return CampoPorNombre("Resp_CostasGastosJudiciales_Cantidad")
        End Get
    End Property
    Public ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_CostasGastosJudiciales_Porcentaje
        Get
            Return CampoPorNombre("Resp_CostasGastosJudiciales_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property Resp_ExtraJudiciales_Cantidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_ExtraJudiciales_Cantidad
        Get
            Return CampoPorNombre("Resp_ExtraJudiciales_Cantidad")
        End Get
    End Property
    Public ReadOnly Property Resp_ExtraJudiciales_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_ExtraJudiciales_Porcentaje
        Get
            Return CampoPorNombre("Resp_ExtraJudiciales_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesMoratorios_Cantidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_InteresesMoratorios_Cantidad
        Get
            Return CampoPorNombre("Resp_InteresesMoratorios_Cantidad")
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesMoratorios_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_InteresesMoratorios_Porcentaje
        Get
            Return CampoPorNombre("Resp_InteresesMoratorios_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesRemuneratorios_Cantidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_InteresesRemuneratorios_Cantidad
        Get
            Return CampoPorNombre("Resp_InteresesRemuneratorios_Cantidad")
        End Get
    End Property
    Public ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_InteresesRemuneratorios_Porcentaje
        Get
            Return CampoPorNombre("Resp_InteresesRemuneratorios_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property Resp_PrestacionesAccesorias_Cantidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_PrestacionesAccesorias_Cantidad
        Get
            Return CampoPorNombre("Resp_PrestacionesAccesorias_Cantidad")
        End Get
    End Property
    Public ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_PrestacionesAccesorias_Porcentaje
        Get
            Return CampoPorNombre("Resp_PrestacionesAccesorias_Porcentaje")
        End Get
    End Property
    ''' <summary>
    ''' Resp_Tasacion has no _Cantidad/_Porcentaje split, unlike the Resp_ keys above. It is also a
    ''' different key from the Tasacion_* group below.
    ''' </summary>
    Public ReadOnly Property Resp_Tasacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Resp_Tasacion
        Get
            Return CampoPorNombre("Resp_Tasacion")
        End Get
    End Property
    ''' <summary>
    ''' The first and the later revisions are described by separate Revision_Primera_* and
    ''' Revision_Sucesivas_* keys. No date in one group is computed from the other here.
    ''' </summary>
    Public ReadOnly Property Revision_Primera_Fecha() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Revision_Primera_Fecha
        Get
            Return CampoPorNombre("Revision_Primera_Fecha")
        End Get
    End Property
    Public ReadOnly Property Revision_Primera_MesesHasta() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Revision_Primera_MesesHasta
        Get
            Return CampoPorNombre("Revision_Primera_MesesHasta")
        End Get
    End Property
    Public ReadOnly Property Revision_Sucesivas_Fecha() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Revision_Sucesivas_Fecha
        Get
            Return CampoPorNombre("Revision_Sucesivas_Fecha")
        End Get
    End Property
    Public ReadOnly Property Revision_Sucesivas_NumPagosAnuales() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Revision_Sucesivas_NumPagosAnuales
        Get
            Return CampoPorNombre("Revision_Sucesivas_NumPagosAnuales")
        End Get
    End Property
    Public ReadOnly Property Revision_Sucesivas_Periodicidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Revision_Sucesivas_Periodicidad
        Get
            Return CampoPorNombre("Revision_Sucesivas_Periodicidad")
        End Get
    End Property
    ''' <summary>
    ''' The key is used verbatim as "SubrogacionDeudor_CandidadMinima". Lookups succeed only if the
    ''' base holds a field with exactly this name.
    ''' </summary>
    Public ReadOnly Property SubrogacionDeudor_CandidadMinima() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.SubrogacionDeudor_CandidadMinima
        Get
            Return CampoPorNombre("SubrogacionDeudor_CandidadMinima")
        End Get
    End Property
    Public ReadOnly Property SubrogacionDeudor_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.SubrogacionDeudor_Porcentaje
        Get
            Return CampoPorNombre("SubrogacionDeudor_Porcentaje")
        End Get
    End Property
    ''' <summary>
    ''' "Tae" is a plain lookup. It is not calculated here from the interest or commission fields.
    ''' </summary>
    Public ReadOnly Property Tae() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Tae
        Get
            Return CampoPorNombre("Tae")
        End Get
    End Property
    ''' <summary>
    ''' The Tasacion_* keys (Fecha, Importe, Sociedad_Codigo, Sociedad_Texto) are all independent
    ''' lookups. They are unrelated to Resp_Tasacion above.
    ''' </summary>
    Public ReadOnly Property Tasacion_Fecha() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Tasacion_Fecha
        Get
            Return CampoPorNombre("Tasacion_Fecha")
        End Get
    End Property
    Public ReadOnly Property Tasacion_Importe() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Tasacion_Importe
        Get
            Return CampoPorNombre("Tasacion_Importe")
        End Get
    End Property
    Public ReadOnly Property Tasacion_Sociedad_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Tasacion_Sociedad_Codigo
        Get
            Return CampoPorNombre("Tasacion_Sociedad_Codigo")
        End Get
    End Property
    Public ReadOnly Property Tasacion_Sociedad_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.Tasacion_Sociedad_Texto
        Get
            Return CampoPorNombre("Tasacion_Sociedad_Texto")
        End Get
    End Property
    ''' <summary>
    ''' TipoInteres is a single key. The interest details live under the separate Interes_* keys,
    ''' and this class does not link them.
    ''' </summary>
    Public ReadOnly Property TipoInteres() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoInteres
        Get
            Return CampoPorNombre("TipoInteres")
        End Get
    End Property
    ''' <summary>
    ''' The three TipoMoratorio_* keys are read separately. The _Porcentaje value is not derived
    ''' from the _Codigo value in this class.
    ''' </summary>
    Public ReadOnly Property TipoMoratorio_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoMoratorio_Codigo
        Get
            Return CampoPorNombre("TipoMoratorio_Codigo")
        End Get
    End Property
    Public ReadOnly Property TipoMoratorio_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoMoratorio_Porcentaje
        Get
            Return CampoPorNombre("TipoMoratorio_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property TipoMoratorio_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoMoratorio_Texto
        Get
            Return CampoPorNombre("TipoMoratorio_Texto")
        End Get
    End Property
    ''' <summary>
    ''' Each TipoSubsidiado_* property reads one combination of level (ExtraReforzado, Normal,
    ''' Reforzado) and item (Plazo, Porcentaje) as its own key.
    ''' </summary>
    Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoSubsidiado_ExtraReforzado_Plazo
        Get
            Return CampoPorNombre("TipoSubsidiado_ExtraReforzado_Plazo")
        End Get
    End Property
    Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoSubsidiado_ExtraReforzado_Porcentaje
        Get
            Return CampoPorNombre("TipoSubsidiado_ExtraReforzado_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property TipoSubsidiado_Normal_Plazo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoSubsidiado_Normal_Plazo
        Get
            Return CampoPorNombre("TipoSubsidiado_Normal_Plazo")
        End Get
    End Property
    Public ReadOnly Property TipoSubsidiado_Normal_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoSubsidiado_Normal_Porcentaje
        Get
            Return CampoPorNombre("TipoSubsidiado_Normal_Porcentaje")
        End Get
    End Property
    ''' <summary>
    ''' Any key without a named property here can still be read through CampoPorNombre with its
    ''' exact string.
    ''' </summary>
    Public ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposPrestamo.TipoSubsidiado_Reforzado_Plazo
        Get
            Return CampoPorNombre("TipoSubsidiado_Reforzado_Plazo")
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Shadows so the member can be listed in the Implements clause. It hands back the base
    ''' enumerator, so iterating this object walks the base's fields rather than the named
    ''' properties of this class.
    ''' </summary>
    Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposPrestamo.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

End Class
End Namespace
