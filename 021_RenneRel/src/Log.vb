''' <summary>
''' Exposes a logging object to COM by holding one VelraNo.ClsLog created in the constructor.
''' Path2Log and Log pass straight through to that inner object, so this wrapper keeps no state of
''' its own.
''' </summary>
<ComClass(Log.ClassId, Log.InterfaceId, Log.EventsId)>
Public Class Log
    Public Const ClassId As String = "11f5e984-7b6f-4014-8015-53fd00ab5ef3"
    Public Const InterfaceId As String = "889e0c0e-5255-4d01-8c3f-22d7a8f234ac"
    Public Const EventsId As String = "0d3a6cad-5915-4919-b6b2-76c9f2052bd0"

    Private _obj As VelraNo.ClsLog

    Public Sub New()
        _obj = New VelraNo.ClsLog
    End Sub

    Public Property Path2Log As String
        Get
            Return _obj.Path2Log
        End Get
        Set(value As String)
            _obj.Path2Log = value
        End Set
    End Property

    Public Sub Log(Cadena As String)
        _obj.Log(Cadena)
    End Sub
End Class
