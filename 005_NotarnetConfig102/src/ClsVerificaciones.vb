' Stores the dates of periodic checks and maintenance tasks as plain strings, with no parsing or
' validation of the text. The auto-number, index-key and OVC dates go to the general
' configuration, while the ini backup date goes to the local one. The ActiveX registration date is
' not kept here but is forwarded to the parent's ActiveX sub-object. Every access goes through the
' parent given at construction.
Option Strict On

<ComClass("bf890bae-5699-4940-be27-3c2eab379154", "3680f752-41f9-4a0c-950c-666f12c20d3a", "3bd73847-5987-4ef1-b792-cbc12710b28d")>
Public Class ClsVerificaciones

	Public Const ClassId As String = "bf890bae-5699-4940-be27-3c2eab379154"
	Public Const InterfaceId As String = "3680f752-41f9-4a0c-950c-666f12c20d3a"
	Public Const EventsId As String = "3bd73847-5987-4ef1-b792-cbc12710b28d"

	Public Property FechaRevisarAutonumericos() As String
		Get
			Return InisNotarnet.ConfGeneral.ReadEntry("Revisar-Autonumericos", "Fecha", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.ConfGeneral.WriteEntry("Revisar-Autonumericos", "Fecha", Value)
		End Set
	End Property

	Public Property FechaRevisarClavesIndices() As String
		Get
			Return InisNotarnet.ConfGeneral.ReadEntry("Revisar-claves-indices", "Fecha", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.ConfGeneral.WriteEntry("Revisar-claves-indices", "Fecha", Value)
		End Set
	End Property

	Public Property FechaOvcNotarnet() As String
		Get
			Return InisNotarnet.ConfGeneral.ReadEntry("OVC-Notarnet", "Fecha", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.ConfGeneral.WriteEntry("OVC-Notarnet", "Fecha", Value)
		End Set
	End Property

	''' <summary>
	''' Unlike the three dates above, this one lives in the local configuration, so it can differ
	''' from one workstation to another.
	''' </summary>
	Public Property FechaCopiaSeguridadInis() As String
		Get
			Return InisNotarnet.ConfLocal.ReadEntry("Copia-Seguridad-Inis", "Fecha", "")
		End Get
		Set(ByVal Value As String)
			InisNotarnet.ConfLocal.WriteEntry("Copia-Seguridad-Inis", "Fecha", Value)
		End Set
	End Property


    ''' <summary>
    ''' Delegates to the parent's ActiveX sub-object instead of the ini files; that object is
    ''' created in the same DirectorioRaizConf setter that creates this one, so it is in place once
    ''' the parent's setter has finished.
    ''' </summary>
    Public Property FechaRegistroActiveX() As String
        Get
            Return _parent.ActiveX.FechaRegistroActiveX
        End Get
        Set(ByVal Value As String)
            _parent.ActiveX.FechaRegistroActiveX = Value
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
			' Looked up on each call rather than stored, so after the parent's root directory is
			' reassigned, reads and writes use the new ini set.
			Return _parent.InisNotarnet
		End Get
	End Property

	Private _parent As EnlaceNotarnet = Nothing

End Class
