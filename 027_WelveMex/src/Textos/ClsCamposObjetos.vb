Option Strict On
Option Explicit On

Imports IWelveMex.Textos
Namespace Textos
''' <summary>
''' The class, interface and event GUIDs register the type for COM; altering them breaks already
''' bound clients.
''' </summary>
<ComClass("B63B00D1-6448-46B8-9894-0112A4ED13C6", "233FCA58-26BC-4C86-8545-EAB857E9D064", "5CD5F727-A4F9-495E-B6EB-8C32CA36A6F4")> _
Public Class ClsCamposObjetos
    Inherits ClsCamposTextos

    Implements IWelveMex.Textos.ClsCamposObjetos

    ''' <summary>
    ''' Keeps no state of its own; the link and ini objects go straight to the base constructor,
    ''' which owns the field collection read below.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
    ''' <summary>
    ''' Shadows the base flag only to satisfy the interface; the getter and setter act directly on
    ''' the base value.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean _
        Implements IWelveMex.Textos.ClsCamposObjetos.GuardarCambiosInmediatamente

        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' Overrides, so callers holding a ClsCamposTextos reference also pass through here; the name
    ''' is forwarded unchanged, with no trimming or retry.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposObjetos.CampoPorNombre

        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' The id is a Short, so under Option Strict an Integer argument must be converted explicitly
    ''' before the call.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposObjetos.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get

    End Property
    ''' <summary>
    ''' The count reflects the fields the base loaded, not the number of properties declared in this
    ''' class.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposObjetos.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property


    ''' <summary>
    ''' Builds a fresh ClsConstantesCampos on each read and returns its C_TIPOOBJ member, where the
    ''' sibling classes return C_TIPO198 or C_TIPONOT.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposObjetos.ConstanteAsociada
        Get
            Return (New ClsConstantesCampos).C_TIPOOBJ
        End Get
    End Property


#Region "Campos de la Clase"

    ''' <summary>
    ''' Every property in this region assigns to its own name, which in VB sets the Get's return
    ''' value instead of recursing. The literal must equal the stored field name exactly, because a
    ''' mismatch still compiles and only shows at run time.
    ''' </summary>
    Public ReadOnly Property Aj() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Aj
        Get
            Aj = CampoPorNombre("Aj")
        End Get
    End Property

    Public ReadOnly Property Barrio() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Barrio
        Get
            Barrio = CampoPorNombre("Barrio")
        End Get
    End Property

    Public ReadOnly Property C50() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.C50
        Get
            C50 = CampoPorNombre("C50")
        End Get
    End Property

    Public ReadOnly Property Calle() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Calle
        Get
            Calle = CampoPorNombre("Calle")
        End Get
    End Property

    Public ReadOnly Property Ciudad() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Ciudad
        Get
            Ciudad = CampoPorNombre("Ciudad")
        End Get
    End Property

    Public ReadOnly Property Clave() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Clave
        Get
            Clave = CampoPorNombre("Clave")
        End Get
    End Property

    ''' <summary>
    ''' CodigoExencion and ExencionDescripcion are looked up independently; nothing here keeps a
    ''' code and its description consistent.
    ''' </summary>
    Public ReadOnly Property CodigoExencion() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.CodigoExencion
        Get
            CodigoExencion = CampoPorNombre("CodigoExencion")
        End Get
    End Property

    Public ReadOnly Property CodigoFiscalidad() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.CodigoFiscalidad
        Get
            CodigoFiscalidad = CampoPorNombre("CodigoFiscalidad")
        End Get
    End Property

    Public ReadOnly Property CodigoObjeto() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.CodigoObjeto
        Get
            CodigoObjeto = CampoPorNombre("CodigoObjeto")
        End Get
    End Property

    Public ReadOnly Property CodigoPostal() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.CodigoPostal
        Get
            ' Only the exact name is tried. Unlike the notary field set, no second lookup under a
            ' space-prefixed name is made when this one returns Nothing.
            CodigoPostal = CampoPorNombre("CodigoPostal")
        End Get
    End Property

    ''' <summary>
    ''' CodTipoInformacionCatastral and TipoInformacionCatastral are separate names and separate
    ''' lookups, so each returns its own entry.
    ''' </summary>
    Public ReadOnly Property CodTipoInformacionCatastral() As IWelveMex.Textos.ClsCampoTextos _
       Implements IWelveMex.Textos.ClsCamposObjetos.CodTipoInformacionCatastral
        Get
            CodTipoInformacionCatastral = CampoPorNombre("CodTipoInformacionCatastral")
        End Get
    End Property

    Public ReadOnly Property Descripcion() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Descripcion
        Get
            Descripcion = CampoPorNombre("Descripcion")
        End Get
    End Property

    ''' <summary>
    ''' Read as a stored field like the rest; no description is assembled here from the individual
    ''' object entries.
    ''' </summary>
    Public ReadOnly Property DescripcionObjetosFiscalidad() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.DescripcionObjetosFiscalidad
        Get
            DescripcionObjetosFiscalidad = CampoPorNombre("DescripcionObjetosFiscalidad")
        End Get
    End Property

    Public ReadOnly Property ExencionDescripcion() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.ExencionDescripcion
        Get
            ExencionDescripcion = CampoPorNombre("ExencionDescripcion")
        End Get
    End Property

    ''' <summary>
    ''' FincaRegistral and NumeroFinca are distinct field names, each fetched on its own.
    ''' </summary>
    Public ReadOnly Property FincaRegistral() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.FincaRegistral
        Get
            FincaRegistral = CampoPorNombre("FincaRegistral")
        End Get
    End Property

    Public ReadOnly Property FolioInscripcion() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.FolioInscripcion
        Get
            FolioInscripcion = CampoPorNombre("FolioInscripcion")
        End Get
    End Property

    Public ReadOnly Property InformacionRegistral() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.InformacionRegistral
        Get
            InformacionRegistral = CampoPorNombre("InformacionRegistral")
        End Get
    End Property

    Public ReadOnly Property Inscripcion() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Inscripcion
        Get
            Inscripcion = CampoPorNombre("Inscripcion")
        End Get
    End Property

    Public ReadOnly Property Iva() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Iva
        Get
            Iva = CampoPorNombre("Iva")
        End Get
    End Property

    Public ReadOnly Property Libro() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Libro
        Get
            Libro = CampoPorNombre("Libro")
        End Get
    End Property

    Public ReadOnly Property NombreObjeto() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.NombreObjeto
        Get
            NombreObjeto = CampoPorNombre("NombreObjeto")
        End Get
    End Property

    Public ReadOnly Property NumeroFijo() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.NumeroFijo
        Get
            NumeroFijo = CampoPorNombre("NumeroFijo")
        End Get
    End Property

    Public ReadOnly Property NumeroFinca() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.NumeroFinca
        Get
            NumeroFinca = CampoPorNombre("NumeroFinca")
        End Get
    End Property

    Public ReadOnly Property Os() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Os
        Get
            Os = CampoPorNombre("Os")
        End Get
    End Property

    Public ReadOnly Property Plusvalia() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Plusvalia
        Get
            Plusvalia = CampoPorNombre("Plusvalia")
        End Get
    End Property

    Public ReadOnly Property Precio() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Precio
        Get
            Precio = CampoPorNombre("Precio")
        End Get
    End Property

    ''' <summary>
    ''' Fetched as a stored value, not summed here from the Precio fields, so it agrees with them
    ''' only if whoever filled the set made it so.
    ''' </summary>
    Public ReadOnly Property PrecioSumaObjetosFiscalidad() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.PrecioSumaObjetosFiscalidad
        Get
            PrecioSumaObjetosFiscalidad = CampoPorNombre("PrecioSumaObjetosFiscalidad")
        End Get
    End Property

    Public ReadOnly Property PresentacionFax() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.PresentacionFax
        Get
            PresentacionFax = CampoPorNombre("PresentacionFax")
        End Get
    End Property

    Public ReadOnly Property Provincia() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Provincia
        Get
            Provincia = CampoPorNombre("Provincia")
        End Get
    End Property

    ''' <summary>
    ''' ReferenciaCatastral and ReferenciaCatastralNumero are two independent lookups; reading one
    ''' never fills the other.
    ''' </summary>
    Public ReadOnly Property ReferenciaCatastral() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.ReferenciaCatastral
        Get
            ReferenciaCatastral = CampoPorNombre("ReferenciaCatastral")
        End Get
    End Property

    Public ReadOnly Property RegimenEspecial() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.RegimenEspecial
        Get
            RegimenEspecial = CampoPorNombre("RegimenEspecial")
        End Get
    End Property

    Public ReadOnly Property Registro() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Registro
        Get
            Registro = CampoPorNombre("Registro")
        End Get
    End Property

    Public ReadOnly Property Seccion() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Seccion
        Get
            Seccion = CampoPorNombre("Seccion")
        End Get
    End Property

    Public ReadOnly Property Superficie() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Superficie
        Get
            Superficie = CampoPorNombre("Superficie")
        End Get
    End Property

    Public ReadOnly Property TelefonoRegistro() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.TelefonoRegistro
        Get
            TelefonoRegistro = CampoPorNombre("TelefonoRegistro")
        End Get
    End Property

    Public ReadOnly Property TipoInformacionCatastral() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.TipoInformacionCatastral
        Get
            TipoInformacionCatastral = CampoPorNombre("TipoInformacionCatastral")
        End Get
    End Property

    Public ReadOnly Property Tomo() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Tomo
        Get
            Tomo = CampoPorNombre("Tomo")
        End Get
    End Property

    Public ReadOnly Property Tp() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.Tp
        Get
            Tp = CampoPorNombre("Tp")
        End Get
    End Property

    Public ReadOnly Property ValorCatastral() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.ValorCatastral
        Get
            ValorCatastral = CampoPorNombre("ValorCatastral")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Declared outside the region but built the same way: a single name lookup implementing its
    ''' interface member.
    ''' </summary>
    Public ReadOnly Property ReferenciaCatastralNumero() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposObjetos.ReferenciaCatastralNumero
        Get
            ReferenciaCatastralNumero = CampoPorNombre("ReferenciaCatastralNumero")
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base enumerator so the interface exposes it; iteration yields exactly the base
    ''' sequence, in the base order.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator Implements IWelveMex.Textos.ClsCamposObjetos.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
End Class
End Namespace
