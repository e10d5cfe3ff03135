''' <summary>
''' Gives COM clients a logger by forwarding to one private VelraNo.ClsLog. Each of the four
''' interface groups calls the public Log and Path2Log members, which reach _obj. Changing Path2Log
''' through any interface therefore redirects output for all of them.
''' </summary>
<ComClass("D52187C1-2711-4077-9026-93BB402ED19E", "EDE2B394-070D-4FAC-AA56-9B198DFE9631", "121837D1-6645-4C6C-968F-1586BC2754C8")>
Public Class ClsLog
Implements IBelneTro.ClsLog, IVelraNo_3_0_0.ILog, IVelraNo_3_0_1.ILog, IVelraNo_3_0_2.ILog

''' <summary>
''' Default logger created by the initializer. The string constructor replaces it; otherwise the
''' destination can only be changed through Path2Log.
''' </summary>
Private _obj As New VelraNo.ClsLog

#Region "Implementación de la Interface"
Public Sub Log_2_0_1(ByVal Cadena As String) Implements IBelneTro.ClsLog.Log
	Log(Cadena)
End Sub
Public Property Path2Log_2_0_1() As String Implements IBelneTro.ClsLog.Path2Log
	Get
        Return Path2Log
	End Get
	Set(ByVal value As String)
		Path2Log = value
	End Set
End Property

Public Sub Log_3_0_0(ByVal Cadena As String) Implements IVelraNo_3_0_0.ILog.Log
	Log(Cadena)
End Sub
Public Property Path2Log_3_0_0() As String Implements IVelraNo_3_0_0.ILog.Path2Log
	Get
        Return Path2Log
	End Get
	Set(ByVal value As String)
		Path2Log = value
	End Set
End Property

Public Sub Log_3_0_1(ByVal Cadena As String) Implements IVelraNo_3_0_1.ILog.Log
	Log(Cadena)
End Sub
Public Property Path2Log_3_0_1() As String Implements IVelraNo_3_0_1.ILog.Path2Log
	Get
        Return Path2Log
	End Get
	Set(ByVal value As String)
		Path2Log = value
	End Set
End Property

Public Sub Log_3_0_2(ByVal Cadena As String) Implements IVelraNo_3_0_2.ILog.Log
	Log(Cadena)
End Sub
Public Property Path2Log_3_0_2() As String Implements IVelraNo_3_0_2.ILog.Path2Log
	Get
        Return Path2Log
	End Get
	Set(ByVal value As String)
		Path2Log = value
	End Set
End Property
#End Region

Public Sub New()
	MyBase.New()
End Sub

''' <summary>
''' Field initializers run first, so the default logger is built and then replaced by one bound to
''' strPath2Log.
''' </summary>
Public Sub New(ByVal strPath2Log As String)
	_obj = New VelraNo.ClsLog(strPath2Log)
End Sub

Public Property Path2Log() As String
	Get
		Return _obj.Path2Log
	End Get
	Set(ByVal value As String)
		_obj.Path2Log = value
	End Set
End Property

Public Sub Log(ByVal Cadena As String)
	_obj.Log(Cadena)
End Sub

End Class
