''' <summary>
''' Exposes a PelleVan.ClsActiveX object to COM clients by forwarding each call and property access
''' to the instance held in _obj. It adds no logic or state of its own. That instance must come in
''' through the constructor before any member is used.
''' </summary>
<ComClass("7b6d6144-b7c2-48f6-b618-61822a5577d6", "2740ffaa-99c8-4267-8295-76e3eb2a96b7", "095dd3e8-cef9-4a17-8095-98e23ff82ca1")>
Public Class ActiveX

    Public Const ClassId As String = "7b6d6144-b7c2-48f6-b618-61822a5577d6"
    Public Const InterfaceId As String = "2740ffaa-99c8-4267-8295-76e3eb2a96b7"
    Public Const EventsId As String = "095dd3e8-cef9-4a17-8095-98e23ff82ca1"

    Private _obj As PelleVan.ClsActiveX

    Public Sub New(ByVal obj As PelleVan.ClsActiveX)
        _obj = obj
    End Sub

    Public Sub AsignarRegistroHoy()
        _obj.AsignarRegistroHoy()
    End Sub

    ''' <summary>
    ''' Returns whatever Boolean the inner call gives. strMensajeError is handed over as is, and the
    ''' wrapper neither reads nor clears it.
    ''' </summary>
    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
        Return _obj.DesactivarBloqueoImaging(strMensajeError)
    End Function


    ''' <summary>
    '''  Propiedad que devuelve el parámetro de la sección "ACTIVEX".
    ''' </summary>
    Public Property FechaRegistroActiveX() As String
        Get
            Return _obj.FechaRegistroActiveX
        End Get
        Set(ByVal value As String)
            _obj.FechaRegistroActiveX = value
        End Set
    End Property

    Public Function RegistradosHoy() As Boolean
        Return _obj.RegistradosHoy()
    End Function

    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean
        Return _obj.RegistrarControlesActiveX(strMensajeError)
    End Function
End Class
