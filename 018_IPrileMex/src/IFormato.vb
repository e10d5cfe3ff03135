' Declares text formatting settings; even on/off ones such as Negrita are typed String, so parsing
' them is left to callers.
Imports System.Runtime.InteropServices

<Guid("7B616029-6D0D-41E3-A994-C1E9AF57A328")> _
Public Interface IFormato
    Property Configurado As String
    Property Mayusculas As String
    Property Negrita As String
    Property Subrayado As String
    Property Cursiva As String

End Interface
