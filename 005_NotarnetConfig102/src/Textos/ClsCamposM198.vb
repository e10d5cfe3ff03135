' Maps the text fields of an M198 record onto read-only properties, one per field, all backed by
' the collection inherited from ClsCamposTextos. The ClsIni given to the constructor goes straight
' to the base, which owns the field data. Each property calls CampoPorNombre with a fixed key
' equal to the property's own name. That override, like CampoPorId, NumeroCampos and
' GetEnumerator, only forwards to the base. ConstanteAsociada returns C_TIPO198 from a freshly
' created ClsConstantesCampos, naming the constant this collection is paired with.
Option Strict Off
Option Explicit On
Imports LorvaRa

Namespace Textos
''' <summary>
''' The ComClass attribute publishes the class to COM, using the three GUID constants that follow as
''' its class, interface and events identities.
''' </summary>
<ComClass(ClsCamposM198.ClassId, ClsCamposM198.InterfaceId, ClsCamposM198.EventsId)> Public Class ClsCamposM198
	Inherits ClsCamposTextos
	
	''' <summary>
	''' These GUIDs must stay fixed and must not be reused by the sibling collections. Changing one
	''' changes the COM identity that existing clients bind to.
	''' </summary>
	Public Const ClassId As String = "b65dd28f-4d48-4a58-b44e-b41d00e5f79e"
	Public Const InterfaceId As String = "85351ddf-4183-4b3d-b655-b03451d130db"
	Public Const EventsId As String = "c6c5a847-1fd3-426a-a587-7d86e8f3ae54"
	
	'==========================================================================================================
	' CONSTRUCTORES / DESTRUCTORES
	'==========================================================================================================
	
	Public Sub New(ByVal ini As ClsIni)
		' The class adds no fields, so the ini is consumed only by the base constructor.
		MyBase.New(ini)
	End Sub
	
	'==========================================================================================================
	' PROPIEDADES:
	'==========================================================================================================
	Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
		Get
			
			' Pure forwarding. The result, including the case of a name the base does not hold, is
			' whatever MyBase.CampoPorNombre returns.
			CampoPorNombre = MyBase.CampoPorNombre(strnombreCampo)
			
		End Get
	End Property
	
	Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
		Get
			' No range check happens here. The Short id reaches the base exactly as given.
			CampoPorId = MyBase.CampoPorId(id)
		End Get
	End Property
	
	Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
		Get
			' The count comes from the base, so it reflects the fields the base loaded, not the
			' number of properties declared in this class.
			NumeroCampos = MyBase.NumeroCampos
		End Get
	End Property
	
	Public Overrides ReadOnly Property ConstanteAsociada() As String
		Get
            ' A new ClsConstantesCampos is built on every read only to take C_TIPO198 from it.
            ' Nothing is cached.
            Return (New ClsConstantesCampos).C_TIPO198
		End Get
	End Property
	
	Public ReadOnly Property M198ClaveCodigo() As ClsCampoTextos
		Get
			' Each property passes a literal key identical to its own name. The string, not the
			' property name, drives the lookup, so a rename must keep the key as it is.
			M198ClaveCodigo = CampoPorNombre("M198ClaveCodigo")
		End Get
	End Property
	
	Public ReadOnly Property M198ClaveDeclarado() As ClsCampoTextos
		Get
			M198ClaveDeclarado = CampoPorNombre("M198ClaveDeclarado")
		End Get
	End Property
	
	Public ReadOnly Property M198ClaveOperacion() As ClsCampoTextos
		Get
			M198ClaveOperacion = CampoPorNombre("M198ClaveOperacion")
		End Get
	End Property
	
	Public ReadOnly Property M198CodigoEmisor() As ClsCampoTextos
		Get
			M198CodigoEmisor = CampoPorNombre("M198CodigoEmisor")
		End Get
	End Property
	
	Public ReadOnly Property M198CodigoRelacion() As ClsCampoTextos
		Get
			M198CodigoRelacion = CampoPorNombre("M198CodigoRelacion")
		End Get
	End Property
	
	Public ReadOnly Property M198Dni() As ClsCampoTextos
		Get
			M198Dni = CampoPorNombre("M198Dni")
		End Get
	End Property
	
	Public ReadOnly Property M198Domicilio() As ClsCampoTextos
		Get
			M198Domicilio = CampoPorNombre("M198Domicilio")
		End Get
	End Property
	
	Public ReadOnly Property M198EmisorCodigoPostal() As ClsCampoTextos
		Get
			M198EmisorCodigoPostal = CampoPorNombre("M198EmisorCodigoPostal")
		End Get
	End Property
	
	''' <summary>
	''' The _Codigo and _Texto suffixes are part of the key, so M198EmisorMunicipio_Codigo and
	''' M198EmisorMunicipio_Texto resolve to two separate fields. The same holds for the provincia
	''' pair below.
	''' </summary>
	Public ReadOnly Property M198EmisorMunicipio_Codigo() As ClsCampoTextos
		Get
			M198EmisorMunicipio_Codigo = CampoPorNombre("M198EmisorMunicipio_Codigo")
		End Get
	End Property
	
	Public ReadOnly Property M198EmisorMunicipio_Texto() As ClsCampoTextos
		Get
			M198EmisorMunicipio_Texto = CampoPorNombre("M198EmisorMunicipio_Texto")
		End Get
	End Property
	
	Public ReadOnly Property M198EmisorProvincia_Codigo() As ClsCampoTextos
		Get
			M198EmisorProvincia_Codigo = CampoPorNombre("M198EmisorProvincia_Codigo")
		End Get
	End Property
	
	Public ReadOnly Property M198EmisorProvincia_Texto() As ClsCampoTextos
		Get
			M198EmisorProvincia_Texto = CampoPorNombre("M198EmisorProvincia_Texto")
		End Get
	End Property
	
	Public ReadOnly Property M198FechaAdquisicion() As ClsCampoTextos
		Get
			M198FechaAdquisicion = CampoPorNombre("M198FechaAdquisicion")
		End Get
	End Property
	
	Public ReadOnly Property M198Folio() As ClsCampoTextos
		Get
			M198Folio = CampoPorNombre("M198Folio")
		End Get
	End Property
	
	Public ReadOnly Property M198Hoja() As ClsCampoTextos
		Get
			M198Hoja = CampoPorNombre("M198Hoja")
		End Get
	End Property
	
	Public ReadOnly Property M198Id() As ClsCampoTextos
		Get
			M198Id = CampoPorNombre("M198Id")
		End Get
	End Property
	
	Public ReadOnly Property M198Id_operacion() As ClsCampoTextos
		Get
			M198Id_operacion = CampoPorNombre("M198Id_operacion")
		End Get
	End Property
	
	Public ReadOnly Property M198Libro() As ClsCampoTextos
		Get
			M198Libro = CampoPorNombre("M198Libro")
		End Get
	End Property
	
	Public ReadOnly Property M198Nombre() As ClsCampoTextos
		Get
			M198Nombre = CampoPorNombre("M198Nombre")
		End Get
	End Property
	
	''' <summary>
	''' M198NumeroTitulo_Final and M198NumeroTitulo_Inicial are independent keys. This class neither
	''' relates nor checks the two values.
	''' </summary>
	Public ReadOnly Property M198NumeroTitulo_Final() As ClsCampoTextos
		Get
			M198NumeroTitulo_Final = CampoPorNombre("M198NumeroTitulo_Final")
		End Get
	End Property
	
	Public ReadOnly Property M198NumeroTitulo_Inicial() As ClsCampoTextos
		Get
			M198NumeroTitulo_Inicial = CampoPorNombre("M198NumeroTitulo_Inicial")
		End Get
	End Property
	
	Public ReadOnly Property M198NumeroTitulos() As ClsCampoTextos
		Get
			M198NumeroTitulos = CampoPorNombre("M198NumeroTitulos")
		End Get
	End Property
	
	Public ReadOnly Property M198Origen() As ClsCampoTextos
		Get
			M198Origen = CampoPorNombre("M198Origen")
		End Get
	End Property
	
	Public ReadOnly Property M198PoblacionRegistro() As ClsCampoTextos
		Get
			M198PoblacionRegistro = CampoPorNombre("M198PoblacionRegistro")
		End Get
	End Property
	
	''' <summary>
	''' M198PrecioTotal and M198PrecioUnitario are fetched separately, and no total is computed from
	''' the unit price here. The same applies to the nominal value pair further down.
	''' </summary>
	Public ReadOnly Property M198PrecioTotal() As ClsCampoTextos
		Get
			M198PrecioTotal = CampoPorNombre("M198PrecioTotal")
		End Get
	End Property
	
	Public ReadOnly Property M198PrecioUnitario() As ClsCampoTextos
		Get
			M198PrecioUnitario = CampoPorNombre("M198PrecioUnitario")
		End Get
	End Property
	
	Public ReadOnly Property M198Reduccion() As ClsCampoTextos
		Get
			M198Reduccion = CampoPorNombre("M198Reduccion")
		End Get
	End Property
	
	Public ReadOnly Property M198Rendimiento() As ClsCampoTextos
		Get
			M198Rendimiento = CampoPorNombre("M198Rendimiento")
		End Get
	End Property
	
	Public ReadOnly Property M198Representacion() As ClsCampoTextos
		Get
			M198Representacion = CampoPorNombre("M198Representacion")
		End Get
	End Property
	
	Public ReadOnly Property M198TipoReduccion() As ClsCampoTextos
		Get
			M198TipoReduccion = CampoPorNombre("M198TipoReduccion")
		End Get
	End Property
	
	Public ReadOnly Property M198TipoValor() As ClsCampoTextos
		Get
			M198TipoValor = CampoPorNombre("M198TipoValor")
		End Get
	End Property
	
	Public ReadOnly Property M198Tomo() As ClsCampoTextos
		Get
			M198Tomo = CampoPorNombre("M198Tomo")
		End Get
	End Property
	
	Public ReadOnly Property M198TomoSeccion() As ClsCampoTextos
		Get
			M198TomoSeccion = CampoPorNombre("M198TomoSeccion")
		End Get
	End Property
	
	Public ReadOnly Property M198ValorAdquisicion() As ClsCampoTextos
		Get
			M198ValorAdquisicion = CampoPorNombre("M198ValorAdquisicion")
		End Get
	End Property
	
	Public ReadOnly Property M198ValorNominalTotal() As ClsCampoTextos
		Get
			M198ValorNominalTotal = CampoPorNombre("M198ValorNominalTotal")
		End Get
	End Property
	
	Public ReadOnly Property M198ValorNominalUnitario() As ClsCampoTextos
		Get
			M198ValorNominalUnitario = CampoPorNombre("M198ValorNominalUnitario")
		End Get
	End Property
	
	'==========================================================================================================
	' METODOS PUBLICOS:
	'==========================================================================================================
	
	Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
		' The contents and order of iteration come wholly from the base collection.
		GetEnumerator = MyBase.GetEnumerator()
	End Function
End Class
End Namespace
