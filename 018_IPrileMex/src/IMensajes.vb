' Declares two read-write message strings.
Imports System.Runtime.InteropServices

<Guid("E8B09C04-4FF2-4774-A71D-CD4429DF8D22")> _
Public Interface IMensajes
    Property AlProtocolo() As String
    Property AlaCopia() As String
End Interface
