''' <summary>
''' How ClsGUID writes a GUID: Clean = 32 digits, Guiones = with hyphens, LLavesGuiones = {...},
''' ParentesisGuiones = (...).
''' </summary>
Public Enum GuidFormatEnum
    Clean
    Guiones
    LLavesGuiones
    ParentesisGuiones
End Enum

''' <summary>
''' Makes, cleans, formats and checks GUIDs given as text. Digits come out in lower case.
''' </summary>
Public Class ClsGUID

    Public Function GenerarGUID(Optional ByVal mode As GuidFormatEnum = GuidFormatEnum.Clean) As String
        Return FormatGUID(Guid.NewGuid.ToString, mode)
    End Function

    ''' <summary>
    ''' Only the hex digits: braces, parentheses and hyphens are dropped.
    ''' </summary>
    Public Function CleanGUID(ByVal strGUID As String) As String
        Return FormatGUID(strGUID, GuidFormatEnum.Clean)
    End Function

    ''' <summary>
    ''' Rewrites a GUID given in any of the four forms; a text that is no GUID throws FormatException.
    ''' </summary>
    Public Function FormatGUID(ByVal strGUID As String, ByVal mode As GuidFormatEnum) As String
        Dim g As Guid = Guid.Parse(strGUID)
        Select Case mode
            Case GuidFormatEnum.Guiones
                Return g.ToString("D")
            Case GuidFormatEnum.LLavesGuiones
                Return g.ToString("B")
            Case GuidFormatEnum.ParentesisGuiones
                Return g.ToString("P")
            Case Else
                Return g.ToString("N")
        End Select
    End Function

    Public Function IsValidGUID(ByVal strGUID As String) As Boolean
        Dim g As Guid
        Return Guid.TryParse(strGUID, g)
    End Function

End Class
