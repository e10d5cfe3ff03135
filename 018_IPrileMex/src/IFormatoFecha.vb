' Repeats IFormato's five members in another order and adds QuitarAño, without inheriting from
' IFormato, so the two change separately.
Imports System.Runtime.InteropServices

<Guid("45F48D8F-10A7-4535-BC69-878087B8E0EE")> _
Public Interface IFormatoFecha
    Property Configurado As String
    Property Cursiva As String
    Property Mayusculas As String
    Property Negrita As String
    Property Subrayado As String
    Property QuitarAño As String

End Interface
