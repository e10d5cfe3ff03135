' Exposes ClsControlesImaging to COM. One inner instance is created in the constructor, and each
' method forwards its arguments, including ByRef flags, and returns the inner result unchanged.
' The methods come in per-control and all-controls pairs for checking, enabling and disabling.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo


<ComClass(ControlesImaging.ClassId, ControlesImaging.InterfaceId, ControlesImaging.EventsId)> _
Public Class ControlesImaging

#Region "GUID de COM"
    Public Const ClassId As String = "3dd3ce26-d462-4881-9f66-70e261770a20"
    Public Const InterfaceId As String = "c5bdaa5f-19f4-4b12-99ec-c0ec80ac0edf"
    Public Const EventsId As String = "3ebc84de-ab43-4ed0-b263-ec197a87127d"
#End Region

    Private _obj As ClsControlesImaging


    Public Sub New()
        _obj = New ClsControlesImaging
    End Sub
    Function EsCompatible(control As ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        Return _obj.EsCompatible(control, bCompatible)
    End Function

    Function ActivarCompatibilidad(control As ControlImagingEnum) As Boolean
        Return _obj.ActivarCompatibilidad(control)
    End Function

    Function DesactivarCompatibilidad(ByVal control As ControlImagingEnum) As Boolean
        Return _obj.DesactivarCompatibilidad(control)
    End Function

    Function TodosCompatibles(ByRef bCompatible As Boolean) As Boolean
        Return _obj.TodosCompatibles(bCompatible)
    End Function

    Function ActivarCompatibilidadTodos() As Boolean
        Return _obj.ActivarCompatibilidadTodos()

    End Function

    Function DesactivarCompatibilidadTodos() As Boolean
        Return _obj.DesactivarCompatibilidadTodos()
    End Function


End Class
