''' <summary>
''' Keeps the last-used format lists for the date calculator and the date prompt in the local
''' configuration file. Each property reads and writes straight through to the "ListaFormato" key of
''' its own section, and an empty string is returned when the key is absent, so nothing is cached in
''' the object. Instances are created by EnlaceNotarnet with a reference to it. The InisNotarnet
''' property resolves through that parent on every access, so reads and writes always go to the
''' parent's current ini set.
''' </summary>
<ComClass("c044976a-9a3b-4813-9d0c-6766ed6356c8", "148398ae-8bb6-4e3d-9e88-8cb26b55b2b6", "d3fb3d1a-97f5-402c-be8a-66b395d5c932")>
Public Class ClsUltimoValorUsado

	Public Const ClassId As String = "c044976a-9a3b-4813-9d0c-6766ed6356c8"
	Public Const InterfaceId As String = "148398ae-8bb6-4e3d-9e88-8cb26b55b2b6"
	Public Const EventsId As String = "d3fb3d1a-97f5-402c-be8a-66b395d5c932"

	Public Property CalculadoraFechas_ListaFormato() As String
		Get
			Return InisNotarnet.ConfLocal.ReadEntry("CalculadoraFechas", "ListaFormato", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.ConfLocal.WriteEntry("CalculadoraFechas", "ListaFormato", Value)
		End Set
	End Property

	Public Property PedirFecha_ListaFormato() As String
		Get
			Return InisNotarnet.ConfLocal.ReadEntry("PedirFecha", "ListaFormato", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.ConfLocal.WriteEntry("PedirFecha", "ListaFormato", Value)
		End Set
	End Property

	'Constructor/Destructor
	Friend Sub New(ByVal parent As EnlaceNotarnet)
		MyBase.New()
		_parent = parent
	End Sub

	'Propiedades privadas
	<System.Runtime.InteropServices.ComVisible(False)>
	Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
		Get
			Return _parent.InisNotarnet
		End Get
	End Property

	Private _parent As EnlaceNotarnet = Nothing

End Class
