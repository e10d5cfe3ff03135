Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' Esta clase es para abarcar los distintos temas que he ido viendo, y que tengo propósito de ir
''' rematándolos con nuevas clases hasta que ésta quede vacía.
''' </summary>
<ComClass(OtrosIdentidad.ClassId, OtrosIdentidad.InterfaceId, OtrosIdentidad.EventsId)> _
Public Class OtrosIdentidad

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs stay fixed even if members come and go, so clients keep binding to the same
    ''' class and interface.
    ''' </summary>
    Public Const ClassId As String = "c89caafa-8d91-459e-aed7-a88840f9efdc"
    Public Const InterfaceId As String = "db308b54-2315-4389-809d-fa281216ea78"
    Public Const EventsId As String = "96222377-ee3b-43c5-a796-15ecad092933"
#End Region

    Private _obj As PelleVan.ClsOtrosIdentidad

    Public Sub New(ByVal obj As PelleVan.ClsOtrosIdentidad)
        _obj = obj
    End Sub


    ReadOnly Property dummy() As String
        Get
            ' Even this single member makes up the COM interface under InterfaceId. Removing it
            ' changes that interface for early-bound clients.
            Return _obj.dummy
        End Get
    End Property
End Class
