''' <summary>
''' Declares, under a fixed COM Guid, one read-write string property.
''' </summary>
<System.Runtime.InteropServices.Guid("0162A077-67D7-4420-849B-AE40A7E73460")> _
Public Interface ClsFormatoMoneda

    Property NoRepetirEuro As String

End Interface
