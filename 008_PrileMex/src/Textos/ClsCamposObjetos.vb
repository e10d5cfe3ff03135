' Wraps the field set tagged with ClsConstantesCampos.C_TIPOOBJ, which is the largest of the three
' classes here, behind COM-visible named properties. Each property asks CampoPorNombre for the
' field whose name matches the property, and CampoPorNombre forwards to ClsCamposTextos, where the
' fields are held. CampoPorId, NumeroCampos, GetEnumerator and GuardarCambiosInmediatamente also
' pass straight to the base, so one body serves both ICamposTextos and ICamposObjetos. No values
' are computed or cached in this class; every read is a fresh base lookup.
Imports PrileMex.Textos
Namespace Textos
''' <summary>
''' Class, interface and event GUIDs, in that order, under which COM clients bind to this type. They
''' are distinct from the GUIDs of the sibling field classes, and changing any of them breaks
''' existing bindings.
''' </summary>
<Microsoft.VisualBasic.ComClass("97754682-506B-4306-8435-254CC7D88109", "FD0E7BFD-D3C6-4AA9-B5A2-92D19C7A76BC", "3ACE1FD8-D61E-4427-8CE8-588B82119431")> _
Public Class ClsCamposObjetos
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposObjetos
#Region "Propiedades Visibles CAMPOS OBJ"


    ''' <summary>
    ''' Property names and lookup strings match one to one in this region. Renaming a property is
    ''' harmless only if its string stays identical to the field name the base holds.
    ''' </summary>
    ReadOnly Property Aj() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Aj
        Get
            Return Me.CampoPorNombre("Aj")
        End Get
    End Property

    ReadOnly Property Barrio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Barrio
        Get
            Return Me.CampoPorNombre("Barrio")
        End Get
    End Property

    ReadOnly Property C50() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.C50
        Get
            Return Me.CampoPorNombre("C50")
        End Get
    End Property

    ReadOnly Property Calle() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Calle
        Get
            Return Me.CampoPorNombre("Calle")
        End Get
    End Property

    ReadOnly Property Ciudad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Ciudad
        Get
            Return Me.CampoPorNombre("Ciudad")
        End Get
    End Property

    ReadOnly Property Clave() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Clave
        Get
            Return Me.CampoPorNombre("Clave")
        End Get
    End Property

    ''' <summary>
    ''' CodigoExencion and ExencionDescripcion are independent fields; no code-to-text mapping is
    ''' done here.
    ''' </summary>
    ReadOnly Property CodigoExencion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.CodigoExencion
        Get
            Return Me.CampoPorNombre("CodigoExencion")
        End Get
    End Property

    ReadOnly Property CodigoFiscalidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.CodigoFiscalidad
        Get
            Return Me.CampoPorNombre("CodigoFiscalidad")
        End Get
    End Property

    ReadOnly Property CodigoObjeto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.CodigoObjeto
        Get
            Return Me.CampoPorNombre("CodigoObjeto")
        End Get
    End Property

    ''' <summary>
    ''' Only the exact name is tried here. ClsCamposNotaria's CodigoPostal additionally retries with
    ''' a leading space, so the two classes can answer differently for data stored under the spaced
    ''' name.
    ''' </summary>
    ReadOnly Property CodigoPostal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.CodigoPostal
        Get
            Return Me.CampoPorNombre("CodigoPostal")
        End Get
    End Property

    ''' <summary>
    ''' CodTipoInformacionCatastral and TipoInformacionCatastral are looked up separately, and this
    ''' class does not translate between them.
    ''' </summary>
    ReadOnly Property CodTipoInformacionCatastral() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.CodTipoInformacionCatastral
        Get
            Return Me.CampoPorNombre("CodTipoInformacionCatastral")
        End Get
    End Property

    ReadOnly Property Descripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Descripcion
        Get
            Return Me.CampoPorNombre("Descripcion")
        End Get
    End Property

    ''' <summary>
    ''' DescripcionObjetosFiscalidad and PrecioSumaObjetosFiscalidad are returned exactly as stored.
    ''' PrecioSumaObjetosFiscalidad is not summed from the Precio of this or any other instance.
    ''' </summary>
    ReadOnly Property DescripcionObjetosFiscalidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.DescripcionObjetosFiscalidad
        Get
            Return Me.CampoPorNombre("DescripcionObjetosFiscalidad")
        End Get
    End Property

    ReadOnly Property ExencionDescripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.ExencionDescripcion
        Get
            Return Me.CampoPorNombre("ExencionDescripcion")
        End Get
    End Property

    ReadOnly Property FincaRegistral() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.FincaRegistral
        Get
            Return Me.CampoPorNombre("FincaRegistral")
        End Get
    End Property

    ReadOnly Property FolioInscripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.FolioInscripcion
        Get
            Return Me.CampoPorNombre("FolioInscripcion")
        End Get
    End Property

    ReadOnly Property InformacionRegistral() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.InformacionRegistral
        Get
            Return Me.CampoPorNombre("InformacionRegistral")
        End Get
    End Property

    ReadOnly Property Inscripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Inscripcion
        Get
            Return Me.CampoPorNombre("Inscripcion")
        End Get
    End Property

    ReadOnly Property Iva() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Iva
        Get
            Return Me.CampoPorNombre("Iva")
        End Get
    End Property

    ReadOnly Property Libro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Libro
        Get
            Return Me.CampoPorNombre("Libro")
        End Get
    End Property

    ReadOnly Property NombreObjeto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.NombreObjeto
        Get
            Return Me.CampoPorNombre("NombreObjeto")
        End Get
    End Property

    ReadOnly Property NumeroFijo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.NumeroFijo
        Get
            Return Me.CampoPorNombre("NumeroFijo")
        End Get
    End Property

    ReadOnly Property NumeroFinca() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.NumeroFinca
        Get
            Return Me.CampoPorNombre("NumeroFinca")
        End Get
    End Property

    ReadOnly Property Os() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Os
        Get
            Return Me.CampoPorNombre("Os")
        End Get
    End Property

    ReadOnly Property Plusvalia() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Plusvalia
        Get
            Return Me.CampoPorNombre("Plusvalia")
        End Get
    End Property

    ''' <summary>
    ''' Precio, Iva and Plusvalia are three unrelated lookups; no tax or total is calculated from
    ''' them in this class.
    ''' </summary>
    ReadOnly Property Precio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Precio
        Get
            Return Me.CampoPorNombre("Precio")
        End Get
    End Property

    ReadOnly Property PrecioSumaObjetosFiscalidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.PrecioSumaObjetosFiscalidad
        Get
            Return Me.CampoPorNombre("PrecioSumaObjetosFiscalidad")
        End Get
    End Property

    ReadOnly Property PresentacionFax() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.PresentacionFax
        Get
            Return Me.CampoPorNombre("PresentacionFax")
        End Get
    End Property

    ReadOnly Property Provincia() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Provincia
        Get
            Return Me.CampoPorNombre("Provincia")
        End Get
    End Property

    ''' <summary>
    ''' ReferenciaCatastral and ReferenciaCatastralNumero are separate fields; neither is built from
    ''' the other here.
    ''' </summary>
    ReadOnly Property ReferenciaCatastral() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.ReferenciaCatastral
        Get
            Return Me.CampoPorNombre("ReferenciaCatastral")
        End Get
    End Property

    ReadOnly Property RegimenEspecial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.RegimenEspecial
        Get
            Return Me.CampoPorNombre("RegimenEspecial")
        End Get
    End Property

    ReadOnly Property Registro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Registro
        Get
            Return Me.CampoPorNombre("Registro")
        End Get
    End Property

    ReadOnly Property Seccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Seccion
        Get
            Return Me.CampoPorNombre("Seccion")
        End Get
    End Property

    ReadOnly Property Superficie() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Superficie
        Get
            Return Me.CampoPorNombre("Superficie")
        End Get
    End Property

    ReadOnly Property TelefonoRegistro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.TelefonoRegistro
        Get
            Return Me.CampoPorNombre("TelefonoRegistro")
        End Get
    End Property

    ReadOnly Property TipoInformacionCatastral() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.TipoInformacionCatastral
        Get
            Return Me.CampoPorNombre("TipoInformacionCatastral")
        End Get
    End Property

    ReadOnly Property Tomo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Tomo
        Get
            Return Me.CampoPorNombre("Tomo")
        End Get
    End Property

    ReadOnly Property Tp() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.Tp
        Get
            Return Me.CampoPorNombre("Tp")
        End Get
    End Property

    ReadOnly Property ValorCatastral() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.ValorCatastral
        Get
            Return Me.CampoPorNombre("ValorCatastral")
        End Get
    End Property

    ReadOnly Property ReferenciaCatastralNumero() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposObjetos.ReferenciaCatastralNumero
        Get
            Return Me.CampoPorNombre("ReferenciaCatastralNumero")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Passes the connection and configuration objects unchanged to ClsCamposTextos and adds no
    ''' state of its own.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Overridden so it is also listed under ICamposObjetos. Every named property above calls it
    ''' through Me, so a change here alters all of them, and the handling of unknown names stays
    ''' with the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposObjetos.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Delegates to the base, so ids and their valid range are whatever the base assigns; the Short
    ''' type caps them at 32767.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposObjetos.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' Reports the base's count, which is independent of how many named properties this class
    ''' declares.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposObjetos.NumeroCampos
        Get
            Return MyBase.NumeroCampos()
        End Get
    End Property

    ''' <summary>
    ''' Builds a new ClsConstantesCampos on every read and returns C_TIPOOBJ; it is the only member
    ''' that tells this class's field set apart from the other two.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposObjetos.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPOOBJ
        End Get
    End Property

    ''' <summary>
    ''' Declared Overloads, not Overrides: a separate method that implements
    ''' ICamposObjetos.GetEnumerator by returning the base enumerator.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposObjetos.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' Plain pass-through in both directions; storage and behaviour of the flag live in the base.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposObjetos.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
End Class
End Namespace
