' Maps the fields of an objects text collection to typed properties, each of which asks
' CampoPorNombre for a fixed field name. That call delegates to the ClsCamposTextos base, which is
' built from the database link and ini passed to the constructor and keeps all the field data. The
' generic lookup, count and enumerator members only forward to the base, and they are declared
' here to implement ISollaRa.Textos.ClsCamposObjetos for COM. ConstanteAsociada returns C_TIPOOBJ,
' which separates this collection from the M198 and notary ones.
Imports ISollaRa.Textos

Namespace Textos
''' <summary>
''' The class, interface and events GUIDs identify this type to COM. Reusing or changing them would
''' break existing registrations.
''' </summary>
<Microsoft.VisualBasic.ComClass("C687C806-E8D8-4AD6-A319-B3D9033E9158", "2022E7F1-F85D-4E5A-8746-7618B861B33D", "E003486B-779B-4A66-8099-86257E56331A")> _
Public Class ClsCamposObjetos
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposObjetos

#Region "Constructor"


    ''' <summary>
    ''' Constructor de la clase Colección de Campos
    ''' </summary>
    ''' <param name="en">Enlace con la Base de Datos</param>
    ''' <param name="ini">Fichero IniIE_2_0 que contiene la información de los campos</param>
    Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As IBelneTro.ClsIni)

        ' Ejecuta la base
        MyBase.New(en, ini)

    End Sub

#End Region

#Region "Métodos de la Colección"


    ''' <summary>
    ''' Forwards straight to the base lookup. Every named property in this class depends on it, so a
    ''' change here changes all of them at once.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.CampoPorNombre
        Get
            Return (MyBase.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    ''' <summary>
    ''' Numeric lookup with a Short id, handled entirely by the base. Behaviour for an unknown id is
    ''' decided there.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.CampoPorId
        Get
            Return (MyBase.CampoPorId(id))
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the base and reflects the loaded fields, which need not equal the
    ''' number of properties here.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements ISollaRa.Textos.ClsCamposObjetos.NumeroCampos
        Get
            Return (MyBase.NumeroCampos())
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is built for each read, and C_TIPOOBJ is returned from it.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposObjetos.ConstanteAsociada
        Get
            Dim cc As New ClsConstantesCampos

            Return (cc.C_TIPOOBJ)
        End Get
    End Property

    ''' <summary>
    ''' Short names such as Aj, C50, Os and Tp are used as literal field names, and the base must
    ''' hold them with that exact spelling.
    ''' </summary>
    Public ReadOnly Property Aj() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Aj
        Get
            Return (Me.CampoPorNombre("Aj"))
        End Get

    End Property

    Public ReadOnly Property Barrio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Barrio
        Get
            Return (Me.CampoPorNombre("Barrio"))
        End Get

    End Property

    Public ReadOnly Property C50() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.C50
        Get
            Return (Me.CampoPorNombre("C50"))
        End Get

    End Property

    Public ReadOnly Property Calle() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Calle
        Get
            Return (Me.CampoPorNombre("Calle"))
        End Get

    End Property

    ''' <summary>
    ''' The Ciudad field shares its name with the notary collection, but the lookup runs against
    ''' this instance's base data only. The two never share values.
    ''' </summary>
    Public ReadOnly Property Ciudad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Ciudad
        Get
            Return (Me.CampoPorNombre("Ciudad"))
        End Get

    End Property

    Public ReadOnly Property Clave() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Clave
        Get
            Return (Me.CampoPorNombre("Clave"))
        End Get

    End Property

    Public ReadOnly Property CodigoExencion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.CodigoExencion
        Get
            Return (Me.CampoPorNombre("CodigoExencion"))
        End Get

    End Property

    Public ReadOnly Property CodigoFiscalidad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.CodigoFiscalidad
        Get
            Return (Me.CampoPorNombre("CodigoFiscalidad"))
        End Get

    End Property

    Public ReadOnly Property CodigoObjeto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.CodigoObjeto
        Get
            Return (Me.CampoPorNombre("CodigoObjeto"))
        End Get

    End Property

    ''' <summary>
    ''' Unlike the notary collection, there is no retry with a leading space here. If "CodigoPostal"
    ''' is not found, the base result goes straight back to the caller.
    ''' </summary>
    Public ReadOnly Property CodigoPostal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.CodigoPostal
        Get
            Return (Me.CampoPorNombre("CodigoPostal"))
        End Get

    End Property

    ''' <summary>
    ''' CodTipoInformacionCatastral and TipoInformacionCatastral are two separate fields. One is not
    ''' derived from the other, so both must be kept in step by whoever fills them.
    ''' </summary>
    Public ReadOnly Property CodTipoInformacionCatastral() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.CodTipoInformacionCatastral
        Get
            Return (Me.CampoPorNombre("CodTipoInformacionCatastral"))
        End Get

    End Property

    Public ReadOnly Property Descripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Descripcion
        Get
            Return (Me.CampoPorNombre("Descripcion"))
        End Get

    End Property

    ''' <summary>
    ''' The description and the price sum for objects are read as stored values. No summing over
    ''' objects happens in this class.
    ''' </summary>
    Public ReadOnly Property DescripcionObjetosFiscalidad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.DescripcionObjetosFiscalidad
        Get
            Return (Me.CampoPorNombre("DescripcionObjetosFiscalidad"))
        End Get

    End Property

    Public ReadOnly Property ExencionDescripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.ExencionDescripcion
        Get
            Return (Me.CampoPorNombre("ExencionDescripcion"))
        End Get

    End Property

    Public ReadOnly Property FincaRegistral() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.FincaRegistral
        Get
            Return (Me.CampoPorNombre("FincaRegistral"))
        End Get

    End Property

    Public ReadOnly Property FolioInscripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.FolioInscripcion
        Get
            Return (Me.CampoPorNombre("FolioInscripcion"))
        End Get

    End Property

    Public ReadOnly Property InformacionRegistral() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.InformacionRegistral
        Get
            Return (Me.CampoPorNombre("InformacionRegistral"))
        End Get

    End Property

    Public ReadOnly Property Inscripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Inscripcion
        Get
            Return (Me.CampoPorNombre("Inscripcion"))
        End Get

    End Property

    Public ReadOnly Property Iva() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Iva
        Get
            Return (Me.CampoPorNombre("Iva"))
        End Get

    End Property

    Public ReadOnly Property Libro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Libro
        Get
            Return (Me.CampoPorNombre("Libro"))
        End Get

    End Property

    Public ReadOnly Property NombreObjeto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.NombreObjeto
        Get
            Return (Me.CampoPorNombre("NombreObjeto"))
        End Get

    End Property

    Public ReadOnly Property NumeroFijo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.NumeroFijo
        Get
            Return (Me.CampoPorNombre("NumeroFijo"))
        End Get

    End Property

    Public ReadOnly Property NumeroFinca() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.NumeroFinca
        Get
            Return (Me.CampoPorNombre("NumeroFinca"))
        End Get

    End Property

    Public ReadOnly Property Os() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Os
        Get
            Return (Me.CampoPorNombre("Os"))
        End Get

    End Property

    Public ReadOnly Property Plusvalia() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Plusvalia
        Get
            Return (Me.CampoPorNombre("Plusvalia"))
        End Get

    End Property

    Public ReadOnly Property Precio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Precio
        Get
            Return (Me.CampoPorNombre("Precio"))
        End Get

    End Property

    ''' <summary>
    ''' The price sum is fetched like any other field. It is not recalculated from the individual
    ''' Precio values.
    ''' </summary>
    Public ReadOnly Property PrecioSumaObjetosFiscalidad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.PrecioSumaObjetosFiscalidad
        Get
            Return (Me.CampoPorNombre("PrecioSumaObjetosFiscalidad"))
        End Get

    End Property

    Public ReadOnly Property PresentacionFax() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.PresentacionFax
        Get
            Return (Me.CampoPorNombre("PresentacionFax"))
        End Get

    End Property

    Public ReadOnly Property Provincia() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Provincia
        Get
            Return (Me.CampoPorNombre("Provincia"))
        End Get

    End Property

    ''' <summary>
    ''' ReferenciaCatastral and ReferenciaCatastralNumero, declared further down, are independent
    ''' lookups, and neither value is parsed out of the other.
    ''' </summary>
    Public ReadOnly Property ReferenciaCatastral() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.ReferenciaCatastral
        Get
            Return (Me.CampoPorNombre("ReferenciaCatastral"))
        End Get

    End Property

    Public ReadOnly Property RegimenEspecial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.RegimenEspecial
        Get
            Return (Me.CampoPorNombre("RegimenEspecial"))
        End Get

    End Property

    Public ReadOnly Property Registro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Registro
        Get
            Return (Me.CampoPorNombre("Registro"))
        End Get

    End Property

    Public ReadOnly Property Seccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Seccion
        Get
            Return (Me.CampoPorNombre("Seccion"))
        End Get

    End Property

    Public ReadOnly Property Superficie() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Superficie
        Get
            Return (Me.CampoPorNombre("Superficie"))
        End Get

    End Property

    Public ReadOnly Property TelefonoRegistro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.TelefonoRegistro
        Get
            Return (Me.CampoPorNombre("TelefonoRegistro"))
        End Get

    End Property

    Public ReadOnly Property TipoInformacionCatastral() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.TipoInformacionCatastral
        Get
            Return (Me.CampoPorNombre("TipoInformacionCatastral"))
        End Get

    End Property

    Public ReadOnly Property Tomo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Tomo
        Get
            Return (Me.CampoPorNombre("Tomo"))
        End Get

    End Property

    Public ReadOnly Property Tp() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.Tp
        Get
            Return (Me.CampoPorNombre("Tp"))
        End Get

    End Property

    Public ReadOnly Property ValorCatastral() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.ValorCatastral
        Get
            Return (Me.CampoPorNombre("ValorCatastral"))
        End Get

    End Property

    Public ReadOnly Property ReferenciaCatastralNumero() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposObjetos.ReferenciaCatastralNumero
        Get
            Return (Me.CampoPorNombre("ReferenciaCatastralNumero"))
        End Get

    End Property


    ''' <summary>
    ''' Establecemos público el uso directo enumerador incluido en la clase base
    ''' </summary>
    Public Overloads Overrides Function GetEnumerator() As IEnumerator
        ' Returns the base enumerator, so callers can iterate every loaded field, including any
        ' that have no named property above.
        Return (MyBase.GetEnumerator())
    End Function

#End Region

End Class
End Namespace
