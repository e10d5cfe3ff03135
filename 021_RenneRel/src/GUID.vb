' Exposes GUID creation, formatting and validation to COM by forwarding each call to one ClsGUID
' created in the constructor.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo


<ComClass(GUID.ClassId, GUID.InterfaceId, GUID.EventsId)> _
Public Class GUID

#Region "GUID de COM"
    Public Const ClassId As String = "c2dcd6fa-8c25-4252-9b9e-1903963ed7ed"
    Public Const InterfaceId As String = "b115cfe2-486f-40cb-bb7d-e4c7ddd2890c"
    Public Const EventsId As String = "46531d38-c9de-4ab5-a005-8a1e2d7aef9c"
#End Region

    Private _obj As ClsGUID


    Public Sub New()
        _obj = New ClsGUID
    End Sub


    ''' <summary>
    ''' Without a mode argument, the format defaults to GuidFormatEnum.Clean. FormatGUID, by
    ''' contrast, requires the mode explicitly.
    ''' </summary>
    Function GenerarGUID(Optional ByVal mode As GuidFormatEnum = GuidFormatEnum.Clean) As String
        Return _obj.GenerarGUID(mode)
    End Function
    Function CleanGUID(ByVal strGUID As String) As String
        Return _obj.CleanGUID(strGUID)
    End Function
    Function FormatGUID(ByVal strGUID As String, ByVal mode As GuidFormatEnum) As String
        Return _obj.FormatGUID(strGUID, mode)
    End Function
    Function IsValidGUID(ByVal strGUID As String) As Boolean
        Return _obj.IsValidGUID(strGUID)
    End Function

End Class
