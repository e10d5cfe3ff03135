Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposPrestamo: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("5FF4933C-02EA-40B5-8055-207D5FC03D4B", "9DA09EA7-CA7C-42D3-83D9-00D17ABB750D", "47DCFCFA-ED2F-4854-B017-DFEB16E8828C")> _
Public Class ClsCamposPrestamo
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposPrestamo

    ''' <summary>
    ''' Overridden so that one member satisfies the property of this name on both ICamposTextos and
    ''' ICamposPrestamo. Both the getter and the setter forward to the base class unchanged, so the
    ''' flag is stored in ClsCamposTextos. A value set through either interface is the same value
    ''' read back through the other, and any effect of the flag comes from base code.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposPrestamo.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            ' The value is passed on as given. Nothing here checks it or reacts to a change, so
            ' True and False reach the base setter in the same way.
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Each named field property below calls this through Me, so every one of them passes through
    ''' this override before reaching the base lookup. Any logic added here, such as a trim or a
    ''' log, would change the result of every named property at once, not only direct callers of
    ''' CampoPorNombre.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposPrestamo.CampoPorNombre
        Get
            ' The name is forwarded exactly as received. Whatever the base lookup does for an
            ' unknown or empty name is what callers of this class get.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' This is a second way to reach a field, keyed by a Short id instead of a name. None of the
    ''' named properties in this class use it; they all go by name.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposPrestamo.CampoPorId
        Get
            ' The id is forwarded unchanged. Its range and the result for an id with no field
            ' depend on the base class.
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the base collection, not from the number of named properties declared
    ''' in this class. Adding or removing a property here does not change this number.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposPrestamo.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' This is the only member whose result is not forwarded to the base class. Each read creates a
    ''' new ClsConstantesCampos and returns its C_TIPOPRE member. Code that holds this object only
    ''' as ICamposTextos therefore still reads the C_TIPOPRE constant tied to this subclass.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposPrestamo.ConstanteAsociada
        Get
            ' No instance is cached, so every read repeats the construction. Callers that read
            ' this in a loop pay that cost each time.
            Return New ClsConstantesCampos().C_TIPOPRE
        End Get
    End Property

    ''' <summary>
    ''' This is declared Overloads, not Overrides, so it does not replace the base enumerator for
    ''' code that calls the base type directly. It only supplies ICamposPrestamo with an
    ''' implementation that returns the same base enumerator, so For Each over either view walks the
    ''' same items.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposPrestamo.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' Every named property follows this pattern. It is read-only, stores nothing, and on each read
    ''' looks up the field whose name is the string literal. For example, reading AEDE_Basica calls
    ''' Me.CampoPorNombre("AEDE_Basica"), which reaches the override above and then
    ''' MyBase.CampoPorNombre("AEDE_Basica"). The literal, not the property name, is the key, so
    ''' renaming a property keeps its field, but editing a literal changes which field is returned.
    ''' </summary>
    ReadOnly Property AEDE_Basica() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.AEDE_Basica
        Get
            Return Me.CampoPorNombre("AEDE_Basica")
        End Get
    End Property

    ''' <summary>
    ''' The key differs from the one above only in its suffix. Each of these two reads does its own
    ''' lookup, with no shared result between them.
    ''' </summary>
    ReadOnly Property AEDE_Especial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.AEDE_Especial
        Get
            Return Me.CampoPorNombre("AEDE_Especial")
        End Get
    End Property

    ''' <summary>
    ''' The Amortizacion_ keys start here; nine properties use this prefix. Each is fetched on its
    ''' own, and no value among them is worked out from another.
    ''' </summary>
    ReadOnly Property Amortizacion_Carencia_Meses() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_Carencia_Meses
        Get
            Return Me.CampoPorNombre("Amortizacion_Carencia_Meses")
        End Get
    End Property

    ReadOnly Property Amortizacion_FactorCrecimiento() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_FactorCrecimiento
        Get
            Return Me.CampoPorNombre("Amortizacion_FactorCrecimiento")
        End Get
    End Property

    ''' <summary>
    ''' The end date is returned as stored. It is not derived here from the start date and term, so
    ''' it can disagree with Amortizacion_Plazo_Meses if the stored fields do.
    ''' </summary>
    ReadOnly Property Amortizacion_FechaFinal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_FechaFinal
        Get
            Return Me.CampoPorNombre("Amortizacion_FechaFinal")
        End Get
    End Property

    ''' <summary>
    ''' This field and Amortizacion_Periodicidad are looked up separately. Nothing here converts one
    ''' into the other; 12 payments a year is not turned into a monthly period by this class.
    ''' </summary>
    ReadOnly Property Amortizacion_NumPagosAnuales() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_NumPagosAnuales
        Get
            Return Me.CampoPorNombre("Amortizacion_NumPagosAnuales")
        End Get
    End Property

    ReadOnly Property Amortizacion_Periodicidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_Periodicidad
        Get
            Return Me.CampoPorNombre("Amortizacion_Periodicidad")
        End Get
    End Property

    ''' <summary>
    ''' The years term and the months term in the next property are separate fields. A 2-year term
    ''' is not turned into 24 months here, and changing one field does not change the other.
    ''' </summary>
    ReadOnly Property Amortizacion_Plazo_Anios() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_Plazo_Anios
        Get
            Return Me.CampoPorNombre("Amortizacion_Plazo_Anios")
        End Get
    End Property

    ReadOnly Property Amortizacion_Plazo_Meses() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_Plazo_Meses
        Get
            Return Me.CampoPorNombre("Amortizacion_Plazo_Meses")
        End Get
    End Property

    ''' <summary>
    ''' Code and text pairs such as this one and Amortizacion_Sistema_Texto are two independent
    ''' lookups. This class does nothing to keep the text in step with the code, so a caller that
    ''' needs both must read both.
    ''' </summary>
    ReadOnly Property Amortizacion_Sistema_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_Sistema_Codigo
        Get
            Return Me.CampoPorNombre("Amortizacion_Sistema_Codigo")
        End Get
    End Property

    ReadOnly Property Amortizacion_Sistema_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Amortizacion_Sistema_Texto
        Get
            Return Me.CampoPorNombre("Amortizacion_Sistema_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The CancelacionParcial_ keys start here. The maximum and the minimum quantity are separate
    ''' fields, and no check that the minimum is at most the maximum is made here.
    ''' </summary>
    ReadOnly Property CancelacionParcial_CtdMaxima() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionParcial_CtdMaxima
        Get
            Return Me.CampoPorNombre("CancelacionParcial_CtdMaxima")
        End Get
    End Property

    ReadOnly Property CancelacionParcial_CtdMinima() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionParcial_CtdMinima
        Get
            Return Me.CampoPorNombre("CancelacionParcial_CtdMinima")
        End Get
    End Property

    ReadOnly Property CancelacionParcial_FechaHasta() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionParcial_FechaHasta
        Get
            Return Me.CampoPorNombre("CancelacionParcial_FechaHasta")
        End Get
    End Property

    ''' <summary>
    ''' This is another code and text pair read as two lookups. The Codigo key and the Texto key
    ''' differ only in their last segment.
    ''' </summary>
    ReadOnly Property CancelacionParcial_Hipotesis_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionParcial_Hipotesis_Codigo
        Get
            Return Me.CampoPorNombre("CancelacionParcial_Hipotesis_Codigo")
        End Get
    End Property

    ReadOnly Property CancelacionParcial_Hipotesis_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionParcial_Hipotesis_Texto
        Get
            Return Me.CampoPorNombre("CancelacionParcial_Hipotesis_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The percentage is returned as its own field. It is not combined with Capital or with the
    ''' quantity fields to give an amount.
    ''' </summary>
    ReadOnly Property CancelacionParcial_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionParcial_Porcentaje
        Get
            Return Me.CampoPorNombre("CancelacionParcial_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' The CancelacionTotal_ keys mirror part of the CancelacionParcial_ set but are distinct
    ''' strings, so they reach different fields. There is no CtdMaxima key under this prefix.
    ''' </summary>
    ReadOnly Property CancelacionTotal_CtdMinima() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionTotal_CtdMinima
        Get
            Return Me.CampoPorNombre("CancelacionTotal_CtdMinima")
        End Get
    End Property

    ReadOnly Property CancelacionTotal_Hipotesis_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionTotal_Hipotesis_Codigo
        Get
            Return Me.CampoPorNombre("CancelacionTotal_Hipotesis_Codigo")
        End Get
    End Property

    ReadOnly Property CancelacionTotal_Hipotesis_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionTotal_Hipotesis_Texto
        Get
            Return Me.CampoPorNombre("CancelacionTotal_Hipotesis_Texto")
        End Get
    End Property

    ReadOnly Property CancelacionTotal_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.CancelacionTotal_Porcentaje
        Get
            Return Me.CampoPorNombre("CancelacionTotal_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' Capital is a single-segment key, like Estudio, Otras, Tae and TipoInteres below. These keys
    ''' are matched as whole strings, just like the keys with segments.
    ''' </summary>
    ReadOnly Property Capital() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Capital
        Get
            Return Me.CampoPorNombre("Capital")
        End Get
    End Property

    ''' <summary>
    ''' The ComisionApertura_ keys give a quantity, a minimum quantity and a percentage as three
    ''' separate fields. For example, 1 percent of a Capital of 100000 is not computed here, and
    ''' nothing here applies the minimum to the quantity.
    ''' </summary>
    ReadOnly Property ComisionApertura_Cantidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.ComisionApertura_Cantidad
        Get
            Return Me.CampoPorNombre("ComisionApertura_Cantidad")
        End Get
    End Property

    ReadOnly Property ComisionApertura_CantidadMinima() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.ComisionApertura_CantidadMinima
        Get
            Return Me.CampoPorNombre("ComisionApertura_CantidadMinima")
        End Get
    End Property

    ReadOnly Property ComisionApertura_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.ComisionApertura_Porcentaje
        Get
            Return Me.CampoPorNombre("ComisionApertura_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' The Comisiones_ keys start here; five properties share this prefix, each a plain lookup.
    ''' </summary>
    ReadOnly Property Comisiones_ComisionDisponibilidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Comisiones_ComisionDisponibilidad
        Get
            Return Me.CampoPorNombre("Comisiones_ComisionDisponibilidad")
        End Get
    End Property

    ReadOnly Property Comisiones_GastosComisionCambio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Comisiones_GastosComisionCambio
        Get
            Return Me.CampoPorNombre("Comisiones_GastosComisionCambio")
        End Get
    End Property

    ReadOnly Property Comisiones_GastosExcedidos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Comisiones_GastosExcedidos
        Get
            Return Me.CampoPorNombre("Comisiones_GastosExcedidos")
        End Get
    End Property

    ReadOnly Property Comisiones_GastosPenalizacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Comisiones_GastosPenalizacion
        Get
            Return Me.CampoPorNombre("Comisiones_GastosPenalizacion")
        End Get
    End Property

    ReadOnly Property Comisiones_ReclamacionPosDeudoras() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Comisiones_ReclamacionPosDeudoras
        Get
            Return Me.CampoPorNombre("Comisiones_ReclamacionPosDeudoras")
        End Get
    End Property

    ''' <summary>
    ''' The singular Cuota_ prefix and the plural Cuotas_ prefix below are different key families. A
    ''' string such as "Cuota_Importe" would not reach the same field as "Cuotas_Importe".
    ''' </summary>
    ReadOnly Property Cuota_Amortizacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Cuota_Amortizacion
        Get
            Return Me.CampoPorNombre("Cuota_Amortizacion")
        End Get
    End Property

    ReadOnly Property Cuota_Carencia() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Cuota_Carencia
        Get
            Return Me.CampoPorNombre("Cuota_Carencia")
        End Get
    End Property

    ReadOnly Property Cuota_Intereses() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Cuota_Intereses
        Get
            Return Me.CampoPorNombre("Cuota_Intereses")
        End Get
    End Property

    ''' <summary>
    ''' The Cuotas_ keys start here. The first date, the amount and the number of instalments are
    ''' read as stored; none is computed from the Amortizacion_ fields.
    ''' </summary>
    ReadOnly Property Cuotas_FechaPrimera() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Cuotas_FechaPrimera
        Get
            Return Me.CampoPorNombre("Cuotas_FechaPrimera")
        End Get
    End Property

    ReadOnly Property Cuotas_Importe() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Cuotas_Importe
        Get
            Return Me.CampoPorNombre("Cuotas_Importe")
        End Get
    End Property

    ReadOnly Property Cuotas_Numero() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Cuotas_Numero
        Get
            Return Me.CampoPorNombre("Cuotas_Numero")
        End Get
    End Property

    ''' <summary>
    ''' The delivery method appears both as a code and as a text in the next property. The two keys
    ''' differ by the Cod prefix inside the last segment rather than by a _Codigo suffix, so they
    ''' must be matched as written.
    ''' </summary>
    ReadOnly Property Disposicion_CodFormaEntrega() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Disposicion_CodFormaEntrega
        Get
            Return Me.CampoPorNombre("Disposicion_CodFormaEntrega")
        End Get
    End Property

    ReadOnly Property Disposicion_FormaEntrega() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Disposicion_FormaEntrega
        Get
            Return Me.CampoPorNombre("Disposicion_FormaEntrega")
        End Get
    End Property

    ReadOnly Property Disposicion_NumDoc() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Disposicion_NumDoc
        Get
            Return Me.CampoPorNombre("Disposicion_NumDoc")
        End Get
    End Property

    ReadOnly Property Disposicion_Plazos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Disposicion_Plazos
        Get
            Return Me.CampoPorNombre("Disposicion_Plazos")
        End Get
    End Property

    ''' <summary>
    ''' Estudio is a single-segment key that returns its field unchanged.
    ''' </summary>
    ReadOnly Property Estudio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Estudio
        Get
            Return Me.CampoPorNombre("Estudio")
        End Get
    End Property

    ''' <summary>
    ''' The opening date and the start date in the next property are separate fields, and no order
    ''' between them is enforced here.
    ''' </summary>
    ReadOnly Property Fecha_Apertura() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Fecha_Apertura
        Get
            Return Me.CampoPorNombre("Fecha_Apertura")
        End Get
    End Property

    ReadOnly Property Fecha_Inicio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Fecha_Inicio
        Get
            Return Me.CampoPorNombre("Fecha_Inicio")
        End Get
    End Property

    ''' <summary>
    ''' The text key is plain "Finalidad", while its code uses the "_Codigo" suffix. Both are
    ''' separate lookups.
    ''' </summary>
    ReadOnly Property Finalidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Finalidad
        Get
            Return Me.CampoPorNombre("Finalidad")
        End Get
    End Property

    ReadOnly Property Finalidad_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Finalidad_Codigo
        Get
            Return Me.CampoPorNombre("Finalidad_Codigo")
        End Get
    End Property

    ''' <summary>
    ''' Id_Operacion is looked up by name like any other field. It gets no special handling as an
    ''' identifier in this class.
    ''' </summary>
    ReadOnly Property Id_Operacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Id_Operacion
        Get
            Return Me.CampoPorNombre("Id_Operacion")
        End Get
    End Property

    ''' <summary>
    ''' The Interes_ keys start here; fourteen properties use this prefix. The class and its code
    ''' follow the Cod pattern, as in the Disposicion_ pair.
    ''' </summary>
    ReadOnly Property Interes_Clase() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Clase
        Get
            Return Me.CampoPorNombre("Interes_Clase")
        End Get
    End Property

    ReadOnly Property Interes_CodClase() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_CodClase
        Get
            Return Me.CampoPorNombre("Interes_CodClase")
        End Get
    End Property

    ''' <summary>
    ''' Principal and Sustitutivo variants are separate keys. Nothing here switches to the
    ''' substitute index when the principal one is empty; a caller must read both and choose.
    ''' </summary>
    ReadOnly Property Interes_CodIndiceRef_Principal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_CodIndiceRef_Principal
        Get
            Return Me.CampoPorNombre("Interes_CodIndiceRef_Principal")
        End Get
    End Property

    ReadOnly Property Interes_CodIndiceRef_Sustitutivo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_CodIndiceRef_Sustitutivo
        Get
            Return Me.CampoPorNombre("Interes_CodIndiceRef_Sustitutivo")
        End Get
    End Property

    ReadOnly Property Interes_Diferencial_Sustitutivo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Diferencial_Sustitutivo
        Get
            Return Me.CampoPorNombre("Interes_Diferencial_Sustitutivo")
        End Get
    End Property

    ''' <summary>
    ''' The fixed differential is returned as stored. It is not added to Interes_Referencial here to
    ''' give a rate.
    ''' </summary>
    ReadOnly Property Interes_DiferencialFijo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_DiferencialFijo
        Get
            Return Me.CampoPorNombre("Interes_DiferencialFijo")
        End Get
    End Property

    ReadOnly Property Interes_IndiceReferencia_Principal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_IndiceReferencia_Principal
        Get
            Return Me.CampoPorNombre("Interes_IndiceReferencia_Principal")
        End Get
    End Property

    ReadOnly Property Interes_IndiceReferencia_Sustitutivo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_IndiceReferencia_Sustitutivo
        Get
            Return Me.CampoPorNombre("Interes_IndiceReferencia_Sustitutivo")
        End Get
    End Property

    ReadOnly Property Interes_Redondeo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Redondeo
        Get
            Return Me.CampoPorNombre("Interes_Redondeo")
        End Get
    End Property

    ReadOnly Property Interes_Referencial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Referencial
        Get
            Return Me.CampoPorNombre("Interes_Referencial")
        End Get
    End Property

    ReadOnly Property Interes_Referencial_Sustitutivo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Referencial_Sustitutivo
        Get
            Return Me.CampoPorNombre("Interes_Referencial_Sustitutivo")
        End Get
    End Property

    ReadOnly Property Interes_Revisado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Revisado
        Get
            Return Me.CampoPorNombre("Interes_Revisado")
        End Get
    End Property

    ''' <summary>
    ''' The maximum and minimum revised rates are plain fields. Interes_Revisado is not clamped to
    ''' them in this class.
    ''' </summary>
    ReadOnly Property Interes_Revisado_Maximo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Revisado_Maximo
        Get
            Return Me.CampoPorNombre("Interes_Revisado_Maximo")
        End Get
    End Property

    ReadOnly Property Interes_Revisado_Minimo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Interes_Revisado_Minimo
        Get
            Return Me.CampoPorNombre("Interes_Revisado_Minimo")
        End Get
    End Property

    ''' <summary>
    ''' The ModificacionCondiciones_ keys end in CMinima, not CtdMinima or CantidadMinima, and
    ''' lookup uses the literal exactly as written.
    ''' </summary>
    ReadOnly Property ModificacionCondiciones_CMinima() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.ModificacionCondiciones_CMinima
        Get
            Return Me.CampoPorNombre("ModificacionCondiciones_CMinima")
        End Get
    End Property

    ReadOnly Property ModificacionCondiciones_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.ModificacionCondiciones_Porcentaje
        Get
            Return Me.CampoPorNombre("ModificacionCondiciones_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' Moneda, Moneda_Cambio and Moneda_Codigo are three separate lookups. The exchange value is
    ''' not applied to any amount here.
    ''' </summary>
    ReadOnly Property Moneda() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Moneda
        Get
            Return Me.CampoPorNombre("Moneda")
        End Get
    End Property

    ReadOnly Property Moneda_Cambio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Moneda_Cambio
        Get
            Return Me.CampoPorNombre("Moneda_Cambio")
        End Get
    End Property

    ReadOnly Property Moneda_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Moneda_Codigo
        Get
            Return Me.CampoPorNombre("Moneda_Codigo")
        End Get
    End Property

    ''' <summary>
    ''' The Oficina_ keys give the code and the address as two fields.
    ''' </summary>
    ReadOnly Property Oficina_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Oficina_Codigo
        Get
            Return Me.CampoPorNombre("Oficina_Codigo")
        End Get
    End Property

    ReadOnly Property Oficina_Direccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Oficina_Direccion
        Get
            Return Me.CampoPorNombre("Oficina_Direccion")
        End Get
    End Property

    ''' <summary>
    ''' Otras is a single-segment key and a plain lookup.
    ''' </summary>
    ReadOnly Property Otras() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Otras
        Get
            Return Me.CampoPorNombre("Otras")
        End Get
    End Property

    ''' <summary>
    ''' The Resp_ keys mostly come in Cantidad and Porcentaje pairs. Each half is fetched
    ''' separately, and no percentage is applied to Capital or to a quantity here.
    ''' </summary>
    ReadOnly Property Resp_CostasGastosJudiciales_Cantidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_CostasGastosJudiciales_Cantidad
        Get
            Return Me.CampoPorNombre("Resp_CostasGastosJudiciales_Cantidad")
        End Get
    End Property

    ReadOnly Property Resp_CostasGastosJudiciales_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_CostasGastosJudiciales_Porcentaje
        Get
            Return Me.CampoPorNombre("Resp_CostasGastosJudiciales_Porcentaje")
        End Get
    End Property

    ReadOnly Property Resp_ExtraJudiciales_Cantidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_ExtraJudiciales_Cantidad
        Get
            Return Me.CampoPorNombre("Resp_ExtraJudiciales_Cantidad")
        End Get
    End Property

    ReadOnly Property Resp_ExtraJudiciales_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_ExtraJudiciales_Porcentaje
        Get
            Return Me.CampoPorNombre("Resp_ExtraJudiciales_Porcentaje")
        End Get
    End Property

    ReadOnly Property Resp_InteresesMoratorios_Cantidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_InteresesMoratorios_Cantidad
        Get
            Return Me.CampoPorNombre("Resp_InteresesMoratorios_Cantidad")
        End Get
    End Property

    ReadOnly Property Resp_InteresesMoratorios_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_InteresesMoratorios_Porcentaje
        Get
            Return Me.CampoPorNombre("Resp_InteresesMoratorios_Porcentaje")
        End Get
    End Property

    ReadOnly Property Resp_InteresesRemuneratorios_Cantidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_InteresesRemuneratorios_Cantidad
        Get
            Return Me.CampoPorNombre("Resp_InteresesRemuneratorios_Cantidad")
        End Get
    End Property

    ReadOnly Property Resp_InteresesRemuneratorios_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_InteresesRemuneratorios_Porcentaje
        Get
            Return Me.CampoPorNombre("Resp_InteresesRemuneratorios_Porcentaje")
        End Get
    End Property

    ReadOnly Property Resp_PrestacionesAccesorias_Cantidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_PrestacionesAccesorias_Cantidad
        Get
            Return Me.CampoPorNombre("Resp_PrestacionesAccesorias_Cantidad")
        End Get
    End Property

    ReadOnly Property Resp_PrestacionesAccesorias_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_PrestacionesAccesorias_Porcentaje
        Get
            Return Me.CampoPorNombre("Resp_PrestacionesAccesorias_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' Resp_Tasacion has no Cantidad or Porcentaje suffix. It is a single field and is distinct
    ''' from the Tasacion_ keys further down.
    ''' </summary>
    ReadOnly Property Resp_Tasacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Resp_Tasacion
        Get
            Return Me.CampoPorNombre("Resp_Tasacion")
        End Get
    End Property

    ''' <summary>
    ''' The Revision_Primera_ keys hold a date and a count of months as two fields. The date is not
    ''' computed from the months here.
    ''' </summary>
    ReadOnly Property Revision_Primera_Fecha() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Revision_Primera_Fecha
        Get
            Return Me.CampoPorNombre("Revision_Primera_Fecha")
        End Get
    End Property

    ReadOnly Property Revision_Primera_MesesHasta() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Revision_Primera_MesesHasta
        Get
            Return Me.CampoPorNombre("Revision_Primera_MesesHasta")
        End Get
    End Property

    ''' <summary>
    ''' The Revision_Sucesivas_ keys start here. As with the Amortizacion_ fields, the number of
    ''' payments a year and the period are read separately.
    ''' </summary>
    ReadOnly Property Revision_Sucesivas_Fecha() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Revision_Sucesivas_Fecha
        Get
            Return Me.CampoPorNombre("Revision_Sucesivas_Fecha")
        End Get
    End Property

    ReadOnly Property Revision_Sucesivas_NumPagosAnuales() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Revision_Sucesivas_NumPagosAnuales
        Get
            Return Me.CampoPorNombre("Revision_Sucesivas_NumPagosAnuales")
        End Get
    End Property

    ReadOnly Property Revision_Sucesivas_Periodicidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Revision_Sucesivas_Periodicidad
        Get
            Return Me.CampoPorNombre("Revision_Sucesivas_Periodicidad")
        End Get
    End Property

    ''' <summary>
    ''' The key is spelled exactly as the property name, with "Candidad". Changing the spelling to
    ''' match the CantidadMinima keys elsewhere would change which stored name is looked up.
    ''' </summary>
    ReadOnly Property SubrogacionDeudor_CandidadMinima() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.SubrogacionDeudor_CandidadMinima
        Get
            Return Me.CampoPorNombre("SubrogacionDeudor_CandidadMinima")
        End Get
    End Property

    ReadOnly Property SubrogacionDeudor_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.SubrogacionDeudor_Porcentaje
        Get
            Return Me.CampoPorNombre("SubrogacionDeudor_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' Tae is a single-segment key, and its value is not computed here from the Interes_ fields or
    ''' the fee fields.
    ''' </summary>
    ReadOnly Property Tae() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Tae
        Get
            Return Me.CampoPorNombre("Tae")
        End Get
    End Property

    ''' <summary>
    ''' The Tasacion_ keys start here: a date, an amount, and a company code and text pair, each its
    ''' own lookup.
    ''' </summary>
    ReadOnly Property Tasacion_Fecha() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Tasacion_Fecha
        Get
            Return Me.CampoPorNombre("Tasacion_Fecha")
        End Get
    End Property

    ReadOnly Property Tasacion_Importe() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Tasacion_Importe
        Get
            Return Me.CampoPorNombre("Tasacion_Importe")
        End Get
    End Property

    ReadOnly Property Tasacion_Sociedad_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Tasacion_Sociedad_Codigo
        Get
            Return Me.CampoPorNombre("Tasacion_Sociedad_Codigo")
        End Get
    End Property

    ReadOnly Property Tasacion_Sociedad_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.Tasacion_Sociedad_Texto
        Get
            Return Me.CampoPorNombre("Tasacion_Sociedad_Texto")
        End Get
    End Property

    ''' <summary>
    ''' TipoInteres is separate from every Interes_ key, so it is not derived from them.
    ''' </summary>
    ReadOnly Property TipoInteres() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoInteres
        Get
            Return Me.CampoPorNombre("TipoInteres")
        End Get
    End Property

    ''' <summary>
    ''' TipoMoratorio_ gives a code, a percentage and a text. The code and the text are read as
    ''' separate fields, as in the other pairs.
    ''' </summary>
    ReadOnly Property TipoMoratorio_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoMoratorio_Codigo
        Get
            Return Me.CampoPorNombre("TipoMoratorio_Codigo")
        End Get
    End Property

    ReadOnly Property TipoMoratorio_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoMoratorio_Porcentaje
        Get
            Return Me.CampoPorNombre("TipoMoratorio_Porcentaje")
        End Get
    End Property

    ReadOnly Property TipoMoratorio_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoMoratorio_Texto
        Get
            Return Me.CampoPorNombre("TipoMoratorio_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The TipoSubsidiado_ keys come in Plazo and Porcentaje pairs for the ExtraReforzado, Normal
    ''' and Reforzado levels. Each is a plain lookup, and the term and the percentage are not tied
    ''' together here.
    ''' </summary>
    ReadOnly Property TipoSubsidiado_ExtraReforzado_Plazo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoSubsidiado_ExtraReforzado_Plazo
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_ExtraReforzado_Plazo")
        End Get
    End Property

    ReadOnly Property TipoSubsidiado_ExtraReforzado_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoSubsidiado_ExtraReforzado_Porcentaje
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_ExtraReforzado_Porcentaje")
        End Get
    End Property

    ReadOnly Property TipoSubsidiado_Normal_Plazo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoSubsidiado_Normal_Plazo
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_Normal_Plazo")
        End Get
    End Property

    ReadOnly Property TipoSubsidiado_Normal_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoSubsidiado_Normal_Porcentaje
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_Normal_Porcentaje")
        End Get
    End Property

    ReadOnly Property TipoSubsidiado_Reforzado_Plazo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposPrestamo.TipoSubsidiado_Reforzado_Plazo
        Get
            Return Me.CampoPorNombre("TipoSubsidiado_Reforzado_Plazo")
        End Get
    End Property

    ''' <summary>
    ''' Both arguments go straight to the base constructor. This class keeps no fields of its own,
    ''' so every field that CampoPorNombre, CampoPorId, NumeroCampos and the enumerator can return
    ''' depends on what the base class builds from en and ini.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace
