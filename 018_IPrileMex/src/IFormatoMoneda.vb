' Repeats IFormato's five members and adds NoRepetirEuro, without inheriting from it, so a change
' to IFormato does not reach here.
Imports System.Runtime.InteropServices

<Guid("6748E891-48CE-4CAD-A872-686A3845897D")> _
Public Interface IFormatoMoneda
    Property Configurado As String
    Property Cursiva As String
    Property Mayusculas As String
    Property Negrita As String
    Property Subrayado As String
    Property NoRepetirEuro As String

End Interface
