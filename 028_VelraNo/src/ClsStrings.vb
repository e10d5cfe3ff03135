''' <summary>
''' DalneRel's ClsStrings plus the quoting and prefix/suffix checks that COM callers use.
''' </summary>
Public Class ClsStrings
    Inherits DalneRel.ClsStrings

    ''' <summary>
    ''' Encierra el texto entre comillas dobles: abc da "abc".
    ''' </summary>
    Public Function Comillas(ByVal strEntrada As String) As String

        Return ControlChars.Quote & strEntrada & ControlChars.Quote

    End Function

    ''' <summary>
    ''' Nothing never starts with anything, so it gives False rather than an error.
    ''' </summary>
    Public Function StartsWith(ByVal strEntrada As String, ByVal strStart As String) As Boolean

        If strEntrada Is Nothing Then Return False
        Return strEntrada.StartsWith(strStart)

    End Function

    Public Function EndsWith(ByVal strEntrada As String, ByVal strEnd As String) As Boolean

        If strEntrada Is Nothing Then Return False
        Return strEntrada.EndsWith(strEnd)

    End Function

End Class
