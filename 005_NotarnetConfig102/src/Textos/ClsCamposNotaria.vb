' Presents the text fields of a notary office as read-only properties over the collection
' inherited from ClsCamposTextos. The collection is built from the ClsIni handed to the base
' constructor. Properties fetch their fields by fixed name through CampoPorNombre, which forwards
' to the base, and ConstanteAsociada reports C_TIPONOT. CodigoPostal is the only property that
' tries a second key when the first lookup finds nothing.
Option Strict Off
Option Explicit On
Imports LorvaRa

Namespace Textos
''' <summary>
''' The ComClass attribute exposes the class to COM under the three GUID constants below. Changing
''' them changes the identity COM clients use.
''' </summary>
<ComClass(ClsCamposNotaria.ClassId, ClsCamposNotaria.InterfaceId, ClsCamposNotaria.EventsId)> Public Class ClsCamposNotaria
	Inherits ClsCamposTextos
	'=========================================================================
	' Clase ClsCamposNotaria
	'
	' - Funcionalidad...:
	'
	'   Esta clase contiene las indexaciones de la clase ClsCampoTextos con los
	'   nombre de los campos de texto de una determinada Notaria
	'=========================================================================
	
	Public Const ClassId As String = "4b8dd76b-97f5-46b1-8cae-dad2b2a03f49"
	Public Const InterfaceId As String = "3eb0e91b-de55-4161-9b9f-37a79f0674a1"
	Public Const EventsId As String = "b58af189-a6cf-413e-9c1e-e23c8183303e"
	
	'==========================================================================================================
	' CONSTRUCTORES / DESTRUCTORES
	'==========================================================================================================
	
	Public Sub New(ByVal ini As ClsIni)
		MyBase.New(ini)
	End Sub
	
	'==========================================================================================================
	' PROPIEDADES:
	'==========================================================================================================
	Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
		Get
			
			' Adds no logic. Every field property below reads through this forwarding member, so
			' they all get exactly what the base returns.
			CampoPorNombre = MyBase.CampoPorNombre(strnombreCampo)
			
		End Get
	End Property
	
	Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
		Get
			
			' The id is passed to the base unchanged, with no range check here.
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
            ' A fresh ClsConstantesCampos is created on each read just to return C_TIPONOT.
            Return (New ClsConstantesCampos).C_TIPONOT
		End Get
	End Property
	
	
	' Campos
	Public ReadOnly Property NombreNotario() As ClsCampoTextos
		Get
			' The literal key equals the property name and decides the lookup, so renaming a
			' property must not change its string.
			NombreNotario = CampoPorNombre("NombreNotario")
		End Get
	End Property
	
	Public ReadOnly Property Colegio() As ClsCampoTextos
		Get
			Colegio = CampoPorNombre("Colegio")
		End Get
	End Property
	
	Public ReadOnly Property Ciudad() As ClsCampoTextos
		Get
			Ciudad = CampoPorNombre("Ciudad")
		End Get
	End Property
	
	Public ReadOnly Property SexoNotario() As ClsCampoTextos
		Get
			SexoNotario = CampoPorNombre("SexoNotario")
		End Get
	End Property
	
	Public ReadOnly Property Signado() As ClsCampoTextos
		Get
			Signado = CampoPorNombre("Signado")
		End Get
	End Property
	
	Public ReadOnly Property Direccion() As ClsCampoTextos
		Get
			Direccion = CampoPorNombre("Direccion")
		End Get
	End Property
	
	Public ReadOnly Property Telefono() As ClsCampoTextos
		Get
            Telefono = CampoPorNombre("Telefono")
		End Get
	End Property
	
	Public ReadOnly Property Fax() As ClsCampoTextos
		Get
            Fax = CampoPorNombre("Fax")
		End Get
	End Property
	
	Public ReadOnly Property CodigoPostal() As ClsCampoTextos
		Get
            ' The plain key is tried first, and the fallback below runs only when this returns
            ' Nothing.
            CodigoPostal = CampoPorNombre("CodigoPostal")

            If CodigoPostal Is Nothing Then
                ' Retries with a leading space, so a field stored under " CodigoPostal" is still
                ' found. If both lookups return Nothing, the property returns Nothing.
                CodigoPostal = CampoPorNombre(" CodigoPostal")
            End If

		End Get
	End Property
	
	Public ReadOnly Property Provincia() As ClsCampoTextos
		Get
            Provincia = CampoPorNombre("Provincia")
		End Get
	End Property
	
	
	'==========================================================================================================
	' METODOS:
	'==========================================================================================================
	
	Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
		' Enumeration is delegated entirely to the base collection.
		GetEnumerator = MyBase.GetEnumerator()
	End Function
End Class
End Namespace
