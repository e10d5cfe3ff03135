' Exposes a computer-information object to COM that holds a VelraNo.ClsComputerInfo and hands
' every call to it. The versioned methods implement IVelraNo_3_0_2.IComputerInfo by calling the
' plain public methods, so COM clients reach the same inner object through either interface.
Imports System.Runtime.InteropServices

<ComClass(ClsComputerInfo.ClassId, ClsComputerInfo.InterfaceId, ClsComputerInfo.EventsId)>
Public Class ClsComputerInfo
    Implements IVelraNo_3_0_2.IComputerInfo

    ''' <summary>
    ''' These GUIDs feed the ComClass attribute and fix the COM identity; changing them breaks
    ''' clients registered against them.
    ''' </summary>
    Public Const ClassId As String = "c717b5f9-ae46-421f-8f4d-dd2e607da60c"
    Public Const InterfaceId As String = "48ac7519-a241-45ab-89c2-fe8d3cc36fa7"
    Public Const EventsId As String = "9fcbd71b-5636-4ad9-984b-4b300909d5e9"

    Private _obj As VelraNo.ClsComputerInfo

    Public Function GetComputerInfoAsXml_3_0_2() As String Implements IVelraNo_3_0_2.IComputerInfo.GetComputerInfoAsXml
        Return GetComputerInfoAsXml()
    End Function

    Public Function GetUniqueID_3_0_2() As String Implements IVelraNo_3_0_2.IComputerInfo.GetUniqueID
        Return GetUniqueID()
    End Function

    Public Sub New()
        MyBase.New()
        ' The inner object is created once per wrapper and reused by every call.
        _obj = New VelraNo.ClsComputerInfo()
    End Sub

    Public Function GetUniqueID() As String
        Return _obj.GetUniqueID()
    End Function

    Public Function GetComputerInfoAsXml() As String
        Return _obj.GetComputerInfoAsXml()
    End Function

End Class
