Imports ITextos = ISollaRa.Textos
Imports IBelneTro


Namespace Textos

    'Lorvivex system.

    '! Clase CamposPrestamo
    ' *
    ' * Esta clase surje de la herencia de camposTextos.
    ' * 
    ' * Se ejecuta en dos partes. En una primera parte no tiene definidos los campos
    ' * y lo que hace es heredar todos los métodos que actúan genericamente. 
    ' * Recupera de estos métodos un conjunto de campos, indicados en un fichero .ini
    ' * 
    '  * En una segunda parte, el programador agrega código específico en forma de 
    ' * métodos, que actuan sobre los campos definidos con anterioridad.

    <ComClass("FA09E0E5-0252-4923-AE50-47B0FAB63941", "96B4930A-EE83-4EFD-B50F-90E7D562C57B", "C3B56B38-9FF4-4D2F-B663-7DCEAB8BDDF9")> _
    Public Class ClsCamposPrestamo
        Inherits ClsCamposTextos
        Implements ITextos.ClsCamposPrestamo

#Region " Constructores "
        ''' <summary>
        ''' Exposes a loan's set of text fields as named properties over the field collection that
        ''' ClsCamposTextos manages. The constructor passes the link object and the ini object to
        ''' the base class. After that, the base answers every count, lookup and enumeration,
        ''' because the overrides here only forward to MyBase. Each named property calls
        ''' CampoPorNombre with a literal equal to its own name, so the property and its field are
        ''' tied only by that string. ConstanteAsociada is the one member that yields a value of its
        ''' own, read from a newly created ClsConstantesCampos.
        ''' </summary>
        Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As ClsIni)
            ' Both arguments go to the base constructor unchanged. This class keeps no reference
            ' of its own to en or ini, so whatever state the fields depend on is held by
            ' ClsCamposTextos. The instance must be fully built through this call before any named
            ' property is read, since each property reaches the base collection.
            MyBase.New(en, ini)
        End Sub
#End Region

#Region " Propiedades Heredadas "

        'Devuelve el número de campos de la tabla camposPrestamo 
        '(para la iteración con la colección).

        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                ' Forwards the base count with no adjustment, so the value is whatever the base
                ' collection holds. The named properties below add no fields of their own. Adding
                ' or removing one of them never changes this number; only the base collection's
                ' contents do.
                Return MyBase.NumeroCampos
            End Get
        End Property

        'devuelve una constante asociada a la clase. Estas constantes están definidas
        'en la API de utilidades de Lorvivex (Libreria IVelraNo.dll). Está asociada
        'a la tabla dbo.ES_TIP_PRE

        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                ' Each read builds a new ClsConstantesCampos and uses only its C_TIPOPRE member.
                ' Nothing is cached here, so two reads create two instances and return whatever
                ' that member yields each time. To make this class report another constant, change
                ' the member read on this line.
                Return New ClsConstantesCampos().C_TIPOPRE
            End Get
        End Property

#End Region

#Region " Métodos  heredados "

        'Busca en la colección un Campo Textos concreto que se pasa como argumento.
        'De encontrase el elemento, lo devuelve. Falla si no lo hay.

        Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ITextos.ClsCampoTextos
            Get
                ' This override only forwards. The named properties in this class call
                ' CampoPorNombre unqualified, so each call dispatches through this override before
                ' reaching the base lookup with its literal name. Logic placed here would
                ' therefore affect every named property at once, as well as outside callers that
                ' search by name.
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property

        'Busca en la colección un Campo Textos concreto según su identificativo. 
        'De encontrase el elemento, lo devuelve. Falla si no lo hay.

        Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ITextos.ClsCampoTextos
            Get
                ' The Short id passes to the base unchanged. None of the named properties in this
                ' class search by id; they all go through CampoPorNombre. Changing this override
                ' therefore affects only callers that use ids directly, not the named accessors
                ' below.
                Return MyBase.CampoPorId(id)
            End Get
        End Property

#End Region

#Region " Métodos específicos "

        ''' <summary>
        ''' Each property in this region implements the interface member of the same name on
        ''' ITextos.ClsCamposPrestamo. Two links must hold for a field to reach a caller through the
        ''' interface: the Implements clause must name the interface member, and the string in the
        ''' getter must match a field name the base collection knows.
        ''' </summary>
        Public ReadOnly Property AEDE_Basica() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.AEDE_Basica
            Get
                ' Returns the field stored under exactly "AEDE_Basica". This class keeps no
                ' result, so every read performs a fresh lookup through CampoPorNombre and
                ' reflects the base collection at that moment.
                Return CampoPorNombre("AEDE_Basica")
            End Get
        End Property


        ''' <summary>
        ''' The XML remarks on some interest properties further down tag them as belonging to the
        ''' AEDE Especial class. This getter applies no such grouping; it only looks up its own
        ''' literal. Any link between this field and those fields is left to the caller.
        ''' </summary>
        Public ReadOnly Property AEDE_Especial() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.AEDE_Especial
            Get
                Return CampoPorNombre("AEDE_Especial")
            End Get
        End Property


        ''' <summary>
        ''' The Amortizacion_ properties are independent lookups. None is derived from another. For
        ''' example, the term in months is not computed from the term in years or from the end date;
        ''' each value comes from its own field.
        ''' </summary>
        Public ReadOnly Property Amortizacion_Carencia_Meses() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_Carencia_Meses
            Get
                Return CampoPorNombre("Amortizacion_Carencia_Meses")
            End Get
        End Property


        ''' <summary>
        ''' Returned as stored. The class does not interpret or validate the field as a number, so
        ''' any conversion or range check on a growth factor is the caller's job.
        ''' </summary>
        Public ReadOnly Property Amortizacion_FactorCrecimiento() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_FactorCrecimiento
            Get
                Return CampoPorNombre("Amortizacion_FactorCrecimiento")
            End Get
        End Property


        ''' <summary>
        ''' A date-like field returned as a text field object. No parsing happens here, so the
        ''' format is whatever the base collection holds for this name.
        ''' </summary>
        Public ReadOnly Property Amortizacion_FechaFinal() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_FechaFinal
            Get
                Return CampoPorNombre("Amortizacion_FechaFinal")
            End Get
        End Property


        ''' <summary>
        ''' NumPagosAnuales and Periodicidad are two separate fields. Nothing here checks that they
        ''' agree. Twelve payments a year against a differently described period would pass through
        ''' unnoticed.
        ''' </summary>
        Public ReadOnly Property Amortizacion_NumPagosAnuales() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_NumPagosAnuales
            Get
                Return CampoPorNombre("Amortizacion_NumPagosAnuales")
            End Get
        End Property


        Public ReadOnly Property Amortizacion_Periodicidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_Periodicidad
            Get
                Return CampoPorNombre("Amortizacion_Periodicidad")
            End Get
        End Property


        ''' <summary>
        ''' Plazo_Anios and Plazo_Meses are looked up separately. A caller that needs the total term
        ''' must combine them itself. For example, 2 years and 6 months must be turned into 30
        ''' months outside this class.
        ''' </summary>
        Public ReadOnly Property Amortizacion_Plazo_Anios() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_Plazo_Anios
            Get
                Return CampoPorNombre("Amortizacion_Plazo_Anios")
            End Get
        End Property


        Public ReadOnly Property Amortizacion_Plazo_Meses() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_Plazo_Meses
            Get
                Return CampoPorNombre("Amortizacion_Plazo_Meses")
            End Get
        End Property


        ''' <summary>
        ''' Each Codigo and Texto pair names two distinct fields. Reading the code does not load or
        ''' check the matching text, so a caller that shows both makes two lookups and must handle
        ''' each result on its own.
        ''' </summary>
        Public ReadOnly Property Amortizacion_Sistema_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_Sistema_Codigo
            Get
                Return CampoPorNombre("Amortizacion_Sistema_Codigo")
            End Get
        End Property


        Public ReadOnly Property Amortizacion_Sistema_Texto() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Amortizacion_Sistema_Texto
            Get
                Return CampoPorNombre("Amortizacion_Sistema_Texto")
            End Get
        End Property


        ''' <summary>
        ''' The CancelacionParcial_ properties parallel the CancelacionTotal_ ones further down. The
        ''' two groups share no literal, so each name resolves to a different entry in the base
        ''' collection.
        ''' </summary>
        Public ReadOnly Property CancelacionParcial_CtdMaxima() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionParcial_CtdMaxima
            Get
                Return CampoPorNombre("CancelacionParcial_CtdMaxima")
            End Get
        End Property


        ''' <summary>
        ''' Minimum and maximum come from separate lookups. Nothing here enforces that the minimum
        ''' does not exceed the maximum; both are returned exactly as held.
        ''' </summary>
        Public ReadOnly Property CancelacionParcial_CtdMinima() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionParcial_CtdMinima
            Get
                Return CampoPorNombre("CancelacionParcial_CtdMinima")
            End Get
        End Property


        Public ReadOnly Property CancelacionParcial_FechaHasta() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionParcial_FechaHasta
            Get
                Return CampoPorNombre("CancelacionParcial_FechaHasta")
            End Get
        End Property


        ''' <summary>
        ''' Same Codigo and Texto split as above. The hypothesis code and its description are
        ''' separate entries and are not cross-checked here.
        ''' </summary>
        Public ReadOnly Property CancelacionParcial_Hipotesis_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionParcial_Hipotesis_Codigo
            Get
                Return CampoPorNombre("CancelacionParcial_Hipotesis_Codigo")
            End Get
        End Property


        Public ReadOnly Property CancelacionParcial_Hipotesis_Texto() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionParcial_Hipotesis_Texto
            Get
                Return CampoPorNombre("CancelacionParcial_Hipotesis_Texto")
            End Get
        End Property


        Public ReadOnly Property CancelacionParcial_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionParcial_Porcentaje
            Get
                Return CampoPorNombre("CancelacionParcial_Porcentaje")
            End Get
        End Property

        ''' <summary>
        ''' The total-cancellation group repeats the minimum, hypothesis and percentage fields of
        ''' the partial group under its own prefix. A rename in one group does not carry over to the
        ''' other.
        ''' </summary>
        Public ReadOnly Property CancelacionTotal_CtdMinima() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionTotal_CtdMinima
            Get
                Return CampoPorNombre("CancelacionTotal_CtdMinima")
            End Get
        End Property


        Public ReadOnly Property CancelacionTotal_Hipotesis_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionTotal_Hipotesis_Codigo
            Get
                Return CampoPorNombre("CancelacionTotal_Hipotesis_Codigo")
            End Get
        End Property

        Public ReadOnly Property CancelacionTotal_Hipotesis_Texto() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionTotal_Hipotesis_Texto
            Get
                Return CampoPorNombre("CancelacionTotal_Hipotesis_Texto")
            End Get
        End Property

        Public ReadOnly Property CancelacionTotal_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.CancelacionTotal_Porcentaje
            Get
                Return CampoPorNombre("CancelacionTotal_Porcentaje")
            End Get
        End Property

        ''' <summary>
        ''' The literal is passed exactly as written. Any case or spacing difference from the stored
        ''' name is resolved, or not, entirely by the base lookup.
        ''' </summary>
        Public ReadOnly Property Capital() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Capital
            Get
                Return CampoPorNombre("Capital")
            End Get
        End Property

        ''' <summary>
        ''' The opening-fee amount, its minimum and its percentage are three separate fields. The
        ''' class never works out a fee from capital and percentage; the caller reads whichever
        ''' value it needs.
        ''' </summary>
        Public ReadOnly Property ComisionApertura_Cantidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.ComisionApertura_Cantidad
            Get
                Return CampoPorNombre("ComisionApertura_Cantidad")
            End Get
        End Property


        Public ReadOnly Property ComisionApertura_CantidadMinima() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.ComisionApertura_CantidadMinima
            Get
                Return CampoPorNombre("ComisionApertura_CantidadMinima")
            End Get
        End Property


        Public ReadOnly Property ComisionApertura_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.ComisionApertura_Porcentaje
            Get
                Return CampoPorNombre("ComisionApertura_Porcentaje")
            End Get
        End Property


        ''' <summary>
        ''' The Comisiones_ prefix groups several unrelated fees. Each property stands alone, and
        ''' none of them depends on another being present.
        ''' </summary>
        Public ReadOnly Property Comisiones_ComisionDisponibilidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Comisiones_ComisionDisponibilidad
            Get
                Return CampoPorNombre("Comisiones_ComisionDisponibilidad")
            End Get
        End Property


        Public ReadOnly Property Comisiones_GastosComisionCambio() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Comisiones_GastosComisionCambio
            Get
                Return CampoPorNombre("Comisiones_GastosComisionCambio")
            End Get
        End Property


        Public ReadOnly Property Comisiones_GastosExcedidos() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Comisiones_GastosExcedidos
            Get
                Return CampoPorNombre("Comisiones_GastosExcedidos")
            End Get
        End Property


        Public ReadOnly Property Comisiones_GastosPenalizacion() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Comisiones_GastosPenalizacion
            Get
                Return CampoPorNombre("Comisiones_GastosPenalizacion")
            End Get
        End Property


        Public ReadOnly Property Comisiones_ReclamacionPosDeudoras() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Comisiones_ReclamacionPosDeudoras
            Get
                Return CampoPorNombre("Comisiones_ReclamacionPosDeudoras")
            End Get
        End Property

        ''' <summary>
        ''' This group uses the singular Cuota_ prefix, while the next group uses the plural
        ''' Cuotas_. These are distinct literals, and each must stay exactly as written to keep
        ''' matching its field.
        ''' </summary>
        Public ReadOnly Property Cuota_Amortizacion() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Cuota_Amortizacion
            Get
                Return CampoPorNombre("Cuota_Amortizacion")
            End Get
        End Property

        Public ReadOnly Property Cuota_Carencia() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Cuota_Carencia
            Get
                Return CampoPorNombre("Cuota_Carencia")
            End Get
        End Property


        Public ReadOnly Property Cuota_Intereses() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Cuota_Intereses
            Get
                Return CampoPorNombre("Cuota_Intereses")
            End Get
        End Property


        ''' <summary>
        ''' Start of the plural Cuotas_ group. The first-payment date, the amount and the count are
        ''' returned independently. The payment count is not derived from the term or the
        ''' periodicity fields above.
        ''' </summary>
        Public ReadOnly Property Cuotas_FechaPrimera() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Cuotas_FechaPrimera
            Get
                Return CampoPorNombre("Cuotas_FechaPrimera")
            End Get
        End Property


        Public ReadOnly Property Cuotas_Importe() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Cuotas_Importe
            Get
                Return CampoPorNombre("Cuotas_Importe")
            End Get
        End Property


        Public ReadOnly Property Cuotas_Numero() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Cuotas_Numero
            Get
                Return CampoPorNombre("Cuotas_Numero")
            End Get
        End Property


        ''' <summary>
        ''' As in the other Codigo and Texto pairs, the delivery-method code and its description are
        ''' fetched separately. Disposicion_CodFormaEntrega and Disposicion_FormaEntrega are not
        ''' linked in code.
        ''' </summary>
        Public ReadOnly Property Disposicion_CodFormaEntrega() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Disposicion_CodFormaEntrega
            Get
                Return CampoPorNombre("Disposicion_CodFormaEntrega")
            End Get
        End Property


        Public ReadOnly Property Disposicion_FormaEntrega() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Disposicion_FormaEntrega
            Get
                Return CampoPorNombre("Disposicion_FormaEntrega")
            End Get
        End Property


        Public ReadOnly Property Disposicion_NumDoc() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Disposicion_NumDoc
            Get
                Return CampoPorNombre("Disposicion_NumDoc")
            End Get
        End Property


        Public ReadOnly Property Disposicion_Plazos() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Disposicion_Plazos
            Get
                Return CampoPorNombre("Disposicion_Plazos")
            End Get
        End Property


        ''' <summary>
        ''' A one-word field name like Capital. It is returned with the same single lookup and has
        ''' no dependence on the other properties.
        ''' </summary>
        Public ReadOnly Property Estudio() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Estudio
            Get
                Return CampoPorNombre("Estudio")
            End Get
        End Property


        Public ReadOnly Property Fecha_Apertura() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Fecha_Apertura
            Get
                Return CampoPorNombre("Fecha_Apertura")
            End Get
        End Property


        Public ReadOnly Property Fecha_Inicio() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Fecha_Inicio
            Get
                Return CampoPorNombre("Fecha_Inicio")
            End Get
        End Property


        Public ReadOnly Property Finalidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Finalidad
            Get
                Return CampoPorNombre("Finalidad")
            End Get
        End Property


        Public ReadOnly Property Finalidad_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Finalidad_Codigo
            Get
                Return CampoPorNombre("Finalidad_Codigo")
            End Get
        End Property


        ''' <summary>
        ''' Returned as a text field object like every other property here, even though it carries
        ''' an identifier. Callers that need a number must convert it.
        ''' </summary>
        Public ReadOnly Property Id_Operacion() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Id_Operacion
            Get
                Return CampoPorNombre("Id_Operacion")
            End Get
        End Property


        ''' <summary>
        ''' The Interes_ group pairs Clase with CodClase and splits principal and substitute
        ''' reference indexes into separate fields. The getters never decide which index applies;
        ''' they only expose each one by name.
        ''' </summary>
        Public ReadOnly Property Interes_Clase() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Clase
            Get
                Return CampoPorNombre("Interes_Clase")
            End Get
        End Property

        Public ReadOnly Property Interes_CodClase() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_CodClase
            Get
                Return CampoPorNombre("Interes_CodClase")
            End Get
        End Property

        Public ReadOnly Property Interes_CodIndiceRef_Principal() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_CodIndiceRef_Principal
            Get
                Return CampoPorNombre("Interes_CodIndiceRef_Principal")
            End Get
        End Property

        Public ReadOnly Property Interes_CodIndiceRef_Sustitutivo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_CodIndiceRef_Sustitutivo
            Get
                Return CampoPorNombre("Interes_CodIndiceRef_Sustitutivo")
            End Get
        End Property

        Public ReadOnly Property Interes_Diferencial_Sustitutivo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Diferencial_Sustitutivo
            Get
                Return CampoPorNombre("Interes_Diferencial_Sustitutivo")
            End Get
        End Property

        ''' <summary>
        ''' The fixed spread and the substitute spread are separate lookups. No rate is computed
        ''' here by adding a spread to a reference value.
        ''' </summary>
        Public ReadOnly Property Interes_DiferencialFijo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_DiferencialFijo
            Get
                Return CampoPorNombre("Interes_DiferencialFijo")
            End Get
        End Property

        Public ReadOnly Property Interes_IndiceReferencia_Principal() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_IndiceReferencia_Principal
            Get
                Return CampoPorNombre("Interes_IndiceReferencia_Principal")
            End Get
        End Property

        Public ReadOnly Property Interes_IndiceReferencia_Sustitutivo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_IndiceReferencia_Sustitutivo
            Get
                Return CampoPorNombre("Interes_IndiceReferencia_Sustitutivo")
            End Get
        End Property

        ''' <summary>
        ''' Indica si existen condiciones especiales para la determinación del diferencial del tipo de interés
        ''' en casos en que la evolución del tipo de referencia de mercado sea desfavorable para las modalidades
        ''' de financiación próxima al tipo de interés variable.
        ''' </summary>
        ''' <remarks>Clase de interés del prestamos: AEDE Especial</remarks>
        Public ReadOnly Property Interes_Redondeo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Redondeo
            Get
                ' The getter returns the field as stored and performs no rounding or inspection of
                ' its own; the property name does not imply any computation.
                Return CampoPorNombre("Interes_Redondeo")
            End Get
        End Property


        ''' <summary>
        ''' Valor del tipo de interés referencial del prestamos
        ''' </summary>
        ''' <remarks>Clase de interés del prestamos: AEDE Básica</remarks>
        Public ReadOnly Property Interes_Referencial() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Referencial
            Get
                ' Only the principal reference value is returned here. Its substitute counterpart
                ' comes from the next property, and the two are never compared or merged.
                Return CampoPorNombre("Interes_Referencial")
            End Get
        End Property

        ''' <summary>
        ''' Valor del tipo de interés referencial sustitutivo del prestamos o que se acuerde en
        ''' una modificación de condiciones o subrogación
        ''' </summary>
        ''' <remarks>Clase de interés del prestamos: AEDE Básica sustitutivo</remarks>
        Public ReadOnly Property Interes_Referencial_Sustitutivo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Referencial_Sustitutivo
            Get
                Return CampoPorNombre("Interes_Referencial_Sustitutivo")
            End Get
        End Property

        ''' <summary>
        ''' Indica si existe alguna clausula especial sobre la revisión del tipo de interés del prestamos
        ''' </summary>
        ''' <remarks>Clase de interés del prestamos: AEDE Especial</remarks>
        Public ReadOnly Property Interes_Revisado() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Revisado
            Get
                Return CampoPorNombre("Interes_Revisado")
            End Get
        End Property

        ''' <summary>
        ''' Valor máximo del tipo de interes durante la vida del préstamo
        ''' </summary>
        ''' <remarks>Clase de interés del prestamos: AEDE Especial</remarks>
        Public ReadOnly Property Interes_Revisado_Maximo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Revisado_Maximo
            Get
                ' The maximum and the minimum below are separate lookups. Nothing checks that the
                ' maximum is at least the minimum; both reach the caller exactly as held.
                Return CampoPorNombre("Interes_Revisado_Maximo")
            End Get
        End Property

        ''' <summary>
        ''' Valor mínimo del tipo de interes durante la vida del préstamo
        ''' </summary>
        ''' <remarks>Clase de interés del prestamos: AEDE Especial</remarks>
        Public ReadOnly Property Interes_Revisado_Minimo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Interes_Revisado_Minimo
            Get
                Return CampoPorNombre("Interes_Revisado_Minimo")
            End Get
        End Property

        ''' <summary>
        ''' Fee minimum and percentage for changes of terms are separate entries. They follow the
        ''' same Cantidad-or-Porcentaje pattern used for cancellations and subrogation.
        ''' </summary>
        Public ReadOnly Property ModificacionCondiciones_CMinima() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.ModificacionCondiciones_CMinima
            Get
                Return CampoPorNombre("ModificacionCondiciones_CMinima")
            End Get
        End Property

        Public ReadOnly Property ModificacionCondiciones_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.ModificacionCondiciones_Porcentaje
            Get
                Return CampoPorNombre("ModificacionCondiciones_Porcentaje")
            End Get
        End Property


        ''' <summary>
        ''' Currency name, exchange rate and code are three distinct fields. Moneda_Cambio is
        ''' returned as a text field and is never applied to any amount here.
        ''' </summary>
        Public ReadOnly Property Moneda() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Moneda
            Get
                Return CampoPorNombre("Moneda")
            End Get
        End Property


        Public ReadOnly Property Moneda_Cambio() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Moneda_Cambio
            Get
                Return CampoPorNombre("Moneda_Cambio")
            End Get
        End Property


        Public ReadOnly Property Moneda_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Moneda_Codigo
            Get
                Return CampoPorNombre("Moneda_Codigo")
            End Get
        End Property


        ''' <summary>
        ''' The branch code and the branch address are fetched independently. No address lookup from
        ''' the code happens in this class.
        ''' </summary>
        Public ReadOnly Property Oficina_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Oficina_Codigo
            Get
                Return CampoPorNombre("Oficina_Codigo")
            End Get
        End Property


        Public ReadOnly Property Oficina_Direccion() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Oficina_Direccion
            Get
                Return CampoPorNombre("Oficina_Direccion")
            End Get
        End Property


        Public ReadOnly Property Otras() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Otras
            Get
                Return CampoPorNombre("Otras")
            End Get
        End Property

        ''' <summary>
        ''' Each Resp_ property comes in a Cantidad and Porcentaje pair. The class never derives the
        ''' amount from the percentage, so both must exist as separate fields for a caller to read
        ''' them.
        ''' </summary>
        Public ReadOnly Property Resp_CostasGastosJudiciales_Cantidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_CostasGastosJudiciales_Cantidad
            Get
                Return CampoPorNombre("Resp_CostasGastosJudiciales_Cantidad")
            End Get
        End Property


        Public ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_CostasGastosJudiciales_Porcentaje
            Get
                Return CampoPorNombre("Resp_CostasGastosJudiciales_Porcentaje")
            End Get
        End Property


        Public ReadOnly Property Resp_ExtraJudiciales_Cantidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_ExtraJudiciales_Cantidad
            Get
                Return CampoPorNombre("Resp_ExtraJudiciales_Cantidad")
            End Get
        End Property


        Public ReadOnly Property Resp_ExtraJudiciales_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_ExtraJudiciales_Porcentaje
            Get
                Return CampoPorNombre("Resp_ExtraJudiciales_Porcentaje")
            End Get
        End Property


        Public ReadOnly Property Resp_InteresesMoratorios_Cantidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_InteresesMoratorios_Cantidad
            Get
                Return CampoPorNombre("Resp_InteresesMoratorios_Cantidad")
            End Get
        End Property


        Public ReadOnly Property Resp_InteresesMoratorios_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_InteresesMoratorios_Porcentaje
            Get
                Return CampoPorNombre("Resp_InteresesMoratorios_Porcentaje")
            End Get
        End Property


        Public ReadOnly Property Resp_InteresesRemuneratorios_Cantidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_InteresesRemuneratorios_Cantidad
            Get
                Return CampoPorNombre("Resp_InteresesRemuneratorios_Cantidad")
            End Get
        End Property


        Public ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_InteresesRemuneratorios_Porcentaje
            Get
                Return CampoPorNombre("Resp_InteresesRemuneratorios_Porcentaje")
            End Get
        End Property


        Public ReadOnly Property Resp_PrestacionesAccesorias_Cantidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_PrestacionesAccesorias_Cantidad
            Get
                Return CampoPorNombre("Resp_PrestacionesAccesorias_Cantidad")
            End Get
        End Property


        Public ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_PrestacionesAccesorias_Porcentaje
            Get
                Return CampoPorNombre("Resp_PrestacionesAccesorias_Porcentaje")
            End Get
        End Property


        ''' <summary>
        ''' Resp_Tasacion and the Tasacion_ group further down have different literals and therefore
        ''' different fields, despite the shared word.
        ''' </summary>
        Public ReadOnly Property Resp_Tasacion() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Resp_Tasacion
            Get
                Return CampoPorNombre("Resp_Tasacion")
            End Get
        End Property


        ''' <summary>
        ''' The first review is described by a date and by a number of months, each its own field.
        ''' Nothing here checks that the two agree.
        ''' </summary>
        Public ReadOnly Property Revision_Primera_Fecha() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Revision_Primera_Fecha
            Get
                Return CampoPorNombre("Revision_Primera_Fecha")
            End Get
        End Property


        Public ReadOnly Property Revision_Primera_MesesHasta() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Revision_Primera_MesesHasta
            Get
                Return CampoPorNombre("Revision_Primera_MesesHasta")
            End Get
        End Property


        ''' <summary>
        ''' Later reviews mirror the amortization schedule fields, with their own date, payments per
        ''' year and periodicity. They are separate from the Amortizacion_ entries of similar name.
        ''' </summary>
        Public ReadOnly Property Revision_Sucesivas_Fecha() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Revision_Sucesivas_Fecha
            Get
                Return CampoPorNombre("Revision_Sucesivas_Fecha")
            End Get
        End Property


        Public ReadOnly Property Revision_Sucesivas_NumPagosAnuales() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Revision_Sucesivas_NumPagosAnuales
            Get
                Return CampoPorNombre("Revision_Sucesivas_NumPagosAnuales")
            End Get
        End Property


        Public ReadOnly Property Revision_Sucesivas_Periodicidad() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Revision_Sucesivas_Periodicidad
            Get
                Return CampoPorNombre("Revision_Sucesivas_Periodicidad")
            End Get
        End Property


        ''' <summary>
        ''' The literal is kept exactly as spelled in the property and interface member name. The
        ''' lookup depends on that exact string.
        ''' </summary>
        Public ReadOnly Property SubrogacionDeudor_CandidadMinima() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.SubrogacionDeudor_CandidadMinima
            Get
                Return CampoPorNombre("SubrogacionDeudor_CandidadMinima")
            End Get
        End Property


        Public ReadOnly Property SubrogacionDeudor_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.SubrogacionDeudor_Porcentaje
            Get
                Return CampoPorNombre("SubrogacionDeudor_Porcentaje")
            End Get
        End Property


        ''' <summary>
        ''' A short literal in this exact casing. Like every property here, it only looks the field
        ''' up and does no rate calculation.
        ''' </summary>
        Public ReadOnly Property Tae() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Tae
            Get
                Return CampoPorNombre("Tae")
            End Get
        End Property


        ''' <summary>
        ''' The valuation date, amount and firm code and text are independent fields. The firm code
        ''' is not resolved to its text here.
        ''' </summary>
        Public ReadOnly Property Tasacion_Fecha() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Tasacion_Fecha
            Get
                Return CampoPorNombre("Tasacion_Fecha")
            End Get
        End Property


        Public ReadOnly Property Tasacion_Importe() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Tasacion_Importe
            Get
                Return CampoPorNombre("Tasacion_Importe")
            End Get
        End Property


        Public ReadOnly Property Tasacion_Sociedad_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Tasacion_Sociedad_Codigo
            Get
                Return CampoPorNombre("Tasacion_Sociedad_Codigo")
            End Get
        End Property


        Public ReadOnly Property Tasacion_Sociedad_Texto() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.Tasacion_Sociedad_Texto
            Get
                Return CampoPorNombre("Tasacion_Sociedad_Texto")
            End Get
        End Property


        ''' <summary>
        ''' TipoInteres is a field apart from the Interes_ group. Reading it does not touch
        ''' Interes_Clase or any reference index field.
        ''' </summary>
        Public ReadOnly Property TipoInteres() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoInteres
            Get
                Return CampoPorNombre("TipoInteres")
            End Get
        End Property


        ''' <summary>
        ''' The late-payment rate splits into a code, a percentage and a text. Each is looked up on
        ''' its own and returned without cross-checking.
        ''' </summary>
        Public ReadOnly Property TipoMoratorio_Codigo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoMoratorio_Codigo
            Get
                Return CampoPorNombre("TipoMoratorio_Codigo")
            End Get
        End Property


        Public ReadOnly Property TipoMoratorio_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoMoratorio_Porcentaje
            Get
                Return CampoPorNombre("TipoMoratorio_Porcentaje")
            End Get
        End Property

        Public ReadOnly Property TipoMoratorio_Texto() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoMoratorio_Texto
            Get
                Return CampoPorNombre("TipoMoratorio_Texto")
            End Get
        End Property


        ''' <summary>
        ''' The TipoSubsidiado_ properties come in Plazo and Porcentaje pairs per level
        ''' (ExtraReforzado, Normal, Reforzado). Each value comes from its own fixed-name lookup.
        ''' </summary>
        Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoSubsidiado_ExtraReforzado_Plazo
            Get
                Return CampoPorNombre("TipoSubsidiado_ExtraReforzado_Plazo")
            End Get
        End Property


        Public ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoSubsidiado_ExtraReforzado_Porcentaje
            Get
                Return CampoPorNombre("TipoSubsidiado_ExtraReforzado_Porcentaje")
            End Get
        End Property


        Public ReadOnly Property TipoSubsidiado_Normal_Plazo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoSubsidiado_Normal_Plazo
            Get
                Return CampoPorNombre("TipoSubsidiado_Normal_Plazo")
            End Get
        End Property


        Public ReadOnly Property TipoSubsidiado_Normal_Porcentaje() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoSubsidiado_Normal_Porcentaje
            Get
                Return CampoPorNombre("TipoSubsidiado_Normal_Porcentaje")
            End Get
        End Property


        ''' <summary>
        ''' The last named accessor. Any new field added to the collection becomes reachable by name
        ''' only through CampoPorNombre unless a property like this one, with its interface member,
        ''' is added for it.
        ''' </summary>
        Public ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As ITextos.ClsCampoTextos Implements ITextos.ClsCamposPrestamo.TipoSubsidiado_Reforzado_Plazo
            Get
                Return CampoPorNombre("TipoSubsidiado_Reforzado_Plazo")
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Elemento iterador
        ''' </summary>
        Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
            ' Declared as the non-generic IEnumerator to match the base signature, so callers
            ' iterating with For Each receive items typed as Object.
            Dim generic_enumerator As System.Collections.IEnumerator
            ' The base enumerator is obtained and returned unchanged. Iteration therefore walks
            ' exactly the base collection's items in its own order.
            generic_enumerator = MyBase.GetEnumerator()
            ' No filtering or wrapping happens. The named properties above add nothing to what the
            ' enumeration yields, and any change to iteration order belongs in the base class.
            Return generic_enumerator
        End Function

    End Class

End Namespace
