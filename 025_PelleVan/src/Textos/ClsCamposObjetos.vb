' Gives typed access to the C_TIPOOBJ collection of text fields. Each named property passes its
' own literal key to the overridden default CampoPorNombre and gets back whatever the base
' ClsCamposTextos lookup finds. The trailing members only forward to the base, so counting, access
' by position, enumeration and the immediate-save flag behave as there, and ConstanteAsociada is
' the single value this class contributes. Each property read is a new search, and nothing is held
' between calls.
Imports NotarnetConfig.NotarnetConfig
Namespace Textos
Public Class ClsCamposObjetos
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Aj, C50, Os and Tp are looked up exactly as written, with no mapping or fallback. A miss
    ''' returns whatever the base yields for an unknown name.
    ''' </summary>
    Public ReadOnly Property Aj As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Aj")
        End Get
    End Property

    Public ReadOnly Property Barrio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Barrio")
        End Get
    End Property

    Public ReadOnly Property C50 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("C50")
        End Get
    End Property

    Public ReadOnly Property Calle As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Calle")
        End Get
    End Property

    Public ReadOnly Property Ciudad As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Ciudad")
        End Get
    End Property

    Public ReadOnly Property Clave As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Clave")
        End Get
    End Property

    Public ReadOnly Property CodigoExencion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoExencion")
        End Get
    End Property

    Public ReadOnly Property CodigoFiscalidad As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoFiscalidad")
        End Get
    End Property

    Public ReadOnly Property CodigoObjeto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoObjeto")
        End Get
    End Property

    ''' <summary>
    ''' Unlike ClsCamposNotaria.CodigoPostal, this property makes a single lookup with no retry on
    ''' the leading-space spelling, so a field stored under " CodigoPostal" is not found through it.
    ''' </summary>
    Public ReadOnly Property CodigoPostal As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoPostal")
        End Get
    End Property

    ''' <summary>
    ''' CodTipoInformacionCatastral and TipoInformacionCatastral are separate keys, as are
    ''' ReferenciaCatastral and ReferenciaCatastralNumero; this class does not derive one from the
    ''' other.
    ''' </summary>
    Public ReadOnly Property CodTipoInformacionCatastral As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodTipoInformacionCatastral")
        End Get
    End Property

    Public ReadOnly Property Descripcion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Descripcion")
        End Get
    End Property

    Public ReadOnly Property DescripcionObjetosFiscalidad As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DescripcionObjetosFiscalidad")
        End Get
    End Property

    Public ReadOnly Property ExencionDescripcion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ExencionDescripcion")
        End Get
    End Property

    Public ReadOnly Property FincaRegistral As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("FincaRegistral")
        End Get
    End Property

    Public ReadOnly Property FolioInscripcion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("FolioInscripcion")
        End Get
    End Property

    Public ReadOnly Property InformacionRegistral As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("InformacionRegistral")
        End Get
    End Property

    Public ReadOnly Property Inscripcion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Inscripcion")
        End Get
    End Property

    Public ReadOnly Property Iva As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Iva")
        End Get
    End Property

    Public ReadOnly Property Libro As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Libro")
        End Get
    End Property

    Public ReadOnly Property NombreObjeto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreObjeto")
        End Get
    End Property

    Public ReadOnly Property NumeroFijo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroFijo")
        End Get
    End Property

    Public ReadOnly Property NumeroFinca As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroFinca")
        End Get
    End Property

    Public ReadOnly Property Os As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Os")
        End Get
    End Property

    Public ReadOnly Property Plusvalia As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Plusvalia")
        End Get
    End Property

    Public ReadOnly Property Precio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Precio")
        End Get
    End Property

    ''' <summary>
    ''' This is read as a stored field like the rest; no sum over Precio values is computed here.
    ''' </summary>
    Public ReadOnly Property PrecioSumaObjetosFiscalidad As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PrecioSumaObjetosFiscalidad")
        End Get
    End Property

    Public ReadOnly Property PresentacionFax As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PresentacionFax")
        End Get
    End Property

    Public ReadOnly Property Provincia As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Provincia")
        End Get
    End Property

    Public ReadOnly Property ReferenciaCatastral As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ReferenciaCatastral")
        End Get
    End Property

    Public ReadOnly Property RegimenEspecial As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("RegimenEspecial")
        End Get
    End Property

    Public ReadOnly Property Registro As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Registro")
        End Get
    End Property

    Public ReadOnly Property Seccion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Seccion")
        End Get
    End Property

    Public ReadOnly Property Superficie As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Superficie")
        End Get
    End Property

    Public ReadOnly Property TelefonoRegistro As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TelefonoRegistro")
        End Get
    End Property

    Public ReadOnly Property TipoInformacionCatastral As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoInformacionCatastral")
        End Get
    End Property

    Public ReadOnly Property Tomo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tomo")
        End Get
    End Property

    Public ReadOnly Property Tp As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tp")
        End Get
    End Property

    Public ReadOnly Property ValorCatastral As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ValorCatastral")
        End Get
    End Property

    ''' <summary>
    ''' Declaration order has no effect on lookup, since every key is matched only by its string.
    ''' </summary>
    Public ReadOnly Property ReferenciaCatastralNumero As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("ReferenciaCatastralNumero")
        End Get
    End Property

    ''' <summary>
    ''' This passes its arguments to the base constructor and adds no state of its own, so a new
    ''' instance holds only what ClsCamposTextos sets up.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub


    ''' <summary>
    ''' Because this is the Default property, coll("Calle") calls it. Because it overrides,
    ''' Me.CampoPorNombre in the properties above also reaches it before it forwards to the base.
    ''' </summary>
    Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The Short parameter limits positions to 32767.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overrides ReadOnly Property ConstanteAsociada As String
        Get
            ' A new ClsConstantesCampos is created on each read, and only its C_TIPOOBJ member is
            ' returned.
            Return New ClsConstantesCampos().C_TIPOOBJ
        End Get
    End Property

    ''' <summary>
    ''' This method is declared Shadows, so base-typed callers bind to the base method, which this
    ''' one returns anyway.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator
    End Function

    Public Overrides Property GuardarCambiosInmediatamente As Boolean
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
End Class
End Namespace
