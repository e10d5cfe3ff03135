' Offers a string helper for COM callers that reports which characters of a given set occur in a
' text.
Imports System.Text
<System.Runtime.InteropServices.ComVisible(True), ComClass(ClsStrings.ClassId, ClsStrings.InterfaceId, ClsStrings.EventsId)>
Public Class ClsStrings

#Region "*** Propiedades y Eventos para COM. No tocar. **************************************"
    Public Const ClassId As String = "758e4af1-53bb-4a36-8041-d5ff2d8f6e27"
    Public Const InterfaceId As String = "eaa49f70-652c-4e86-b316-38ff08005524"
    Public Const EventsId As String = "f307fba9-829c-499c-84a3-f9cbd97514ff"

#End Region

#Region "Inicializacion"
#End Region

#Region "Destrucción"
#End Region

#Region "Métodos"

    ''' <summary>
    ''' The result follows the order of strCaracteresBusqueda and repeats a character listed twice.
    ''' ("hello", "lox") gives "lo" and ("aa", "aa") gives "aa". Matching is case-sensitive, and
    ''' Nothing input gives "".
    ''' </summary>
    Function ContainsAny(strEntrada As String, strCaracteresBusqueda As String) As String
        If strEntrada Is Nothing Then
            Return ""
        End If

        Dim builder As New StringBuilder("")

        For Each ch As Char In strCaracteresBusqueda
            If strEntrada.Contains(ch) Then builder.Append(ch)
        Next
        Return builder.ToString
    End Function
#End Region
End Class
