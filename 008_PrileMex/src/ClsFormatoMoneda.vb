Imports IPrileMex
Imports System.Runtime.InteropServices


''' <summary>
''' The ComClass attribute exposes this class to COM under the identifiers below. Existing COM
''' clients depend on these values staying the same.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsFormatoMoneda.ClassId, ClsFormatoMoneda.InterfaceId, ClsFormatoMoneda.EventsId)> _
Public Class ClsFormatoMoneda
	Inherits ClsFormato
	Implements IPrileMex.IFormatoMoneda

#Region "COMClass GUID"
	Public Const ClassId As String = "490C4FAB-ADFD-485E-8BE8-735F9A790EA7"
	Public Const InterfaceId As String = "9FE3551E-B13C-4B22-B28C-6C1BC8444A82"
	Public Const EventsId As String = "7121903D-E0AA-4DDB-924D-7D2603831ADB"
#End Region 'COMClass GUID

#Region "Contructores"
	Public Sub New(ByVal parent As ClsEnlaceNotarnet)
		' The base class receives "Formato", the same literal that NoRepetirEuro names directly.
		' Changing this argument would therefore not move that entry.
		MyBase.New(parent, "Formato")
	End Sub

#End Region 'Contructores

#Region "IFormato"

	''' <summary>
	''' Each override here just forwards to ClsFormato. It is needed so that the member can carry an
	''' Implements clause for IFormatoMoneda.
	''' </summary>
	Public Overrides Property Configurado() As String Implements IPrileMex.IFormatoMoneda.Configurado
		Get
			Return MyBase.Configurado
		End Get
		Set(ByVal value As String)
			MyBase.Configurado = value
		End Set
	End Property

	Public Overrides Property Cursiva() As String Implements IPrileMex.IFormatoMoneda.Cursiva
		Get
			Return MyBase.Cursiva
		End Get
		Set(ByVal value As String)
			MyBase.Cursiva = value
		End Set
	End Property

	Public Overrides Property Mayusculas() As String Implements IPrileMex.IFormatoMoneda.Mayusculas
		Get
			Return MyBase.Mayusculas
		End Get
		Set(ByVal value As String)
			MyBase.Mayusculas = value
		End Set
	End Property

	Public Overrides Property Negrita() As String Implements IPrileMex.IFormatoMoneda.Negrita
		Get
			Return MyBase.Negrita
		End Get
		Set(ByVal value As String)
			MyBase.Negrita = value
		End Set
	End Property

	Public Overrides Property Subrayado() As String Implements IPrileMex.IFormatoMoneda.Subrayado
		Get
			Return MyBase.Subrayado
		End Get
		Set(ByVal value As String)
			MyBase.Subrayado = value
		End Set
	End Property

#End Region 'IFormato 

#Region "Propiedades de IFormatoMoneda"
	''' <summary>
	''' Reads and writes key "NoRepetirEuro" of section "Formato" as plain text. It returns the
	''' empty string when the entry is missing and performs no check on write.
	''' </summary>
	Public Property NoRepetirEuro() As String Implements IPrileMex.IFormatoMoneda.NoRepetirEuro
		Get
			Return InisNotarnet.Notarnet.ReadEntry("Formato", "NoRepetirEuro", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.Notarnet.WriteEntry("Formato", "NoRepetirEuro", Value)
		End Set
	End Property
#End Region 'Propiedades de IFormatoMoneda 
End Class
