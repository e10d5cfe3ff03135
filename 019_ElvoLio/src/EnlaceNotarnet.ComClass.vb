' Holds the COM identity of the link class: the ComClass attribute takes its class, interface and
' event GUIDs from these constants, so changing one changes what COM clients see.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

<ComClass(ElvoLio.EnlaceNotarnet.ClassId, _
    ElvoLio.EnlaceNotarnet.InterfaceId, _
    ElvoLio.EnlaceNotarnet.EventsId)> _
Partial Public Class EnlaceNotarnet

    Public Const ClassId As String = "2c7e0f1a-68d4-4eea-8c5b-64a5ff1b7483"
    Public Const InterfaceId As String = "19918b5e-6115-4983-b998-68a84cbc6c51"
    Public Const EventsId As String = "cd7b1b89-02f6-4511-a68e-12558e47d127"

End Class
