' Reports which characters of one string occur in another.
Imports System.Text

<ComClass(ClsStrings.ClassId, ClsStrings.InterfaceId, ClsStrings.EventsId)>
Public Class ClsStrings

    Public Const ClassId As String = "2F52B74D-DB82-4890-BA79-A2B652B600FB"
    Public Const InterfaceId As String = "C8A3CCB3-CDFD-4841-9EF3-C803F44C1188"
    Public Const EventsId As String = "A134AB7C-2B81-4E74-B162-28A42487FF96"

    ''' <summary>
    ''' Returns the characters of strCaracteresBusqueda that appear in strEntrada, in search order
    ''' with repeats kept: ("hola", "ahz a") gives "aha". Matching is case-sensitive, and a Nothing
    ''' argument gives "".
    ''' </summary>
    Public Function ContainsAny(strEntrada As String, strCaracteresBusqueda As String) As String

        If strEntrada Is Nothing OrElse strCaracteresBusqueda Is Nothing Then Return ""

        Dim s As New StringBuilder("")

        For Each r As Char In strCaracteresBusqueda
            If strEntrada.Contains(r) Then
                s.Append(r)
            End If

        Next

        Return s.ToString
    End Function


End Class
