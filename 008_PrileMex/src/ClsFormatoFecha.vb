Imports IPrileMex
Imports System.Runtime.InteropServices


''' <summary>
''' The ComClass attribute registers this class with COM under the three identifiers below. COM
''' clients bind to these values, so changing any of them breaks existing registrations.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsFormatoFecha.ClassId, ClsFormatoFecha.InterfaceId, ClsFormatoFecha.EventsId)> _
Public Class ClsFormatoFecha
	Inherits ClsFormato
	Implements IPrileMex.IFormatoFecha

#Region "COMClass GUID"
	Public Const ClassId As String = "7E346010-854E-4D56-AB74-761BEFC1F309"
	Public Const InterfaceId As String = "22DB0D8F-42F7-4385-B196-796CE35CE5B9"
	Public Const EventsId As String = "DB2B507E-BF49-44B7-9B19-F6EC11151DB1"
#End Region 'COMClass GUID

#Region "Contructores"

	Public Sub New(ByVal parent As ClsEnlaceNotarnet)
		' The base class receives the name "FormatoFecha". QuitarAño uses the inherited _Seccion
		' rather than a literal section name.
		MyBase.New(parent, "FormatoFecha")
	End Sub

#End Region 'Contructores

#Region "IFormato"
	''' <summary>
	''' These overrides only forward to ClsFormato. They exist so that each member can be mapped to
	''' IFormatoFecha through an Implements clause in this class.
	''' </summary>
	Public Overrides Property Configurado() As String Implements IPrileMex.IFormatoFecha.Configurado
		Get
			Return MyBase.Configurado
		End Get
		Set(ByVal value As String)
			MyBase.Configurado = value
		End Set
	End Property

	Public Overrides Property Cursiva() As String Implements IPrileMex.IFormatoFecha.Cursiva
		Get
			Return MyBase.Cursiva
		End Get
		Set(ByVal value As String)
			MyBase.Cursiva = value
		End Set
	End Property

	Public Overrides Property Mayusculas() As String Implements IPrileMex.IFormatoFecha.Mayusculas
		Get
			Return MyBase.Mayusculas
		End Get
		Set(ByVal value As String)
			MyBase.Mayusculas = value
		End Set
	End Property

	Public Overrides Property Negrita() As String Implements IPrileMex.IFormatoFecha.Negrita
		Get
			Return MyBase.Negrita
		End Get
		Set(ByVal value As String)
			MyBase.Negrita = value
		End Set
	End Property

	Public Overrides Property Subrayado() As String Implements IPrileMex.IFormatoFecha.Subrayado
		Get
			Return MyBase.Subrayado
		End Get
		Set(ByVal value As String)
			MyBase.Subrayado = value
		End Set
	End Property
#End Region 'IFormato 

#Region "Propiedades de IFormatoFecha"
	''' <summary>
	''' Stored as text under key "QuitarAño" in the _Seccion section. A missing entry reads back as
	''' the empty default, and the setter writes the value unchecked.
	''' </summary>
	Public Property QuitarAño() As String Implements IFormatoFecha.QuitarAño
		Get
			Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "QuitarAño", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.Notarnet.WriteEntry(_Seccion, "QuitarAño", Value)
		End Set
	End Property

#End Region 'Propiedades de IFormatoFecha

End Class
