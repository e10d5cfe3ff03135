' Exposes the text fields of one legitimation record as named, read-only properties over the
' collection inherited from ClsCamposTextos. The constructor passes its ClsIni straight to the
' base, which holds the field data. Each named property fetches its field by calling
' CampoPorNombre with a fixed string. That override only forwards to the base, so every value
' comes from the base collection. ConstanteAsociada pairs the collection with C_TIPOLEG, and
' GetEnumerator hands iteration to the base.
Option Strict Off
Option Explicit On
Imports LorvaRa

Namespace Textos
''' <summary>
''' The ComClass attribute makes the class visible to COM. The three GUID constants below give its
''' class, interface and events identities, so changing any of them changes the identity COM clients
''' bind to.
''' </summary>
<ComClass(ClsCamposLegitimaciones.ClassId, ClsCamposLegitimaciones.InterfaceId, ClsCamposLegitimaciones.EventsId)> Public Class ClsCamposLegitimaciones
	Inherits ClsCamposTextos
	'=========================================================================
	' Clase ClsCamposLegitimaciones
	'
	' - Funcionalidad...:
	'
	'   Esta clase contiene las indexaciones de la clase ClsCampoTextos con los
	'   nombre de los campos de texto de una determinada Legitimacion
	'=========================================================================
	
	Public Const ClassId As String = "8ab23199-eca7-404a-9f63-e6fb3c8e323f"
	Public Const InterfaceId As String = "e005e9c9-cdd3-4344-a24a-bc13623f544f"
	Public Const EventsId As String = "d9d80e3a-c68a-43dd-976b-c065778e28b5"
	
	'==========================================================================================================
	' CONSTRUCTORES / DESTRUCTORES
	'==========================================================================================================
	
	Public Sub New(ByVal ini As ClsIni)
		' The class keeps no state of its own, so all setup from the ini happens in the base
		' constructor.
		MyBase.New(ini)
	End Sub
	
	'==========================================================================================================
	' PROPIEDADES:
	'==========================================================================================================
	Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
		Get
			
			' Adds no logic. Whatever the base returns for a name, including for an unknown one,
			' comes back unchanged, and every field property below reads through this member.
			CampoPorNombre = MyBase.CampoPorNombre(strnombreCampo)
			
		End Get
	End Property
	
	Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
		Get
			
			CampoPorId = MyBase.CampoPorId(id)
			
		End Get
	End Property
	
	Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
		Get
			NumeroCampos = MyBase.NumeroCampos
		End Get
	End Property
	
	Public Overrides ReadOnly Property ConstanteAsociada() As String
		Get
            ' A new ClsConstantesCampos is created on each read only to fetch C_TIPOLEG. The
            ' sibling collections return C_TIPO198 and C_TIPONOT here instead.
            Return (New ClsConstantesCampos).C_TIPOLEG
		End Get
	End Property
	
	
	' Campos
	Public ReadOnly Property DNIRepresentado1() As ClsCampoTextos
		Get
			' The lookup is decided by the literal key, not the property name, so renaming a
			' property must leave its string intact.
			DNIRepresentado1 = CampoPorNombre("DNIRepresentado1")
		End Get
	End Property
	
	Public ReadOnly Property FechaTestimonio() As ClsCampoTextos
		Get
			FechaTestimonio = CampoPorNombre("FechaTestimonio")
		End Get
	End Property
	
	Public ReadOnly Property NombreRespesentado1() As ClsCampoTextos
		Get
			' The key keeps the spelling NombreRespesentado1 exactly as the property does, and it
			' must match the name the base stores.
			NombreRespesentado1 = CampoPorNombre("NombreRespesentado1")
		End Get
	End Property
	
	Public ReadOnly Property NumeroTestimonio() As ClsCampoTextos
		Get
			NumeroTestimonio = CampoPorNombre("NumeroTestimonio")
		End Get
	End Property
	
	Public ReadOnly Property Objeto() As ClsCampoTextos
		Get
			Objeto = CampoPorNombre("Objeto")
		End Get
	End Property
	
	Public ReadOnly Property Parte1() As ClsCampoTextos
		Get
			Parte1 = CampoPorNombre("Parte1")
		End Get
	End Property
	
	Public ReadOnly Property TipoTestimonioFirmas1() As ClsCampoTextos
		Get
			TipoTestimonioFirmas1 = CampoPorNombre("TipoTestimonioFirmas1")
		End Get
	End Property
	
	Public ReadOnly Property TipoTestimonioFirmasIguales() As ClsCampoTextos
		Get
			TipoTestimonioFirmasIguales = CampoPorNombre("TipoTestimonioFirmasIguales")
		End Get
	End Property
	
	Public ReadOnly Property TipoTestimonioFirmasPlural1() As ClsCampoTextos
		Get
			TipoTestimonioFirmasPlural1 = CampoPorNombre("TipoTestimonioFirmasPlural1")
		End Get
	End Property
	
	Public ReadOnly Property TipoTestimonioFirmasSingular1() As ClsCampoTextos
		Get
			TipoTestimonioFirmasSingular1 = CampoPorNombre("TipoTestimonioFirmasSingular1")
		End Get
	End Property
	
	'==========================================================================================================
	' METODOS:
	'==========================================================================================================
	
	Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
		' Which fields are enumerated, and in what order, is decided entirely by the base
		' collection.
		GetEnumerator = MyBase.GetEnumerator()
	End Function
End Class
End Namespace
