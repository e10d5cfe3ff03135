Option Compare Text

''' <summary>
''' Compares dotted version strings with the rules of DalneRel's ClsVersionString, taking both
''' versions as arguments, and reads the version resources of a file.
''' </summary>
Public Class ClsVersionString
    Inherits DalneRel.ClsVersionString

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal strVersion As String)
        MyBase.New(strVersion)
    End Sub

    ''' <summary>
    ''' -1 when strVersion1 is lower, 0 when equal, 1 when higher.
    ''' </summary>
    Public Function Comparar(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer
        Return Compare(New ClsVersionString(strVersion1), New ClsVersionString(strVersion2))
    End Function

    Public Overloads Function MenorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return MenorQue2(strVersion1, strVersion2)
    End Function

    Public Overloads Function MayorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return MayorQue2(strVersion1, strVersion2)
    End Function

    Public Overloads Function MenorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return MenorIgualQue2(strVersion1, strVersion2)
    End Function

    Public Overloads Function MayorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return MayorIgualQue2(strVersion1, strVersion2)
    End Function

    Public Overloads Function IgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return IgualQue2(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return Not IgualQue2(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' The product version of the file's version resource; a file without one gives Nothing.
    ''' </summary>
    Public Function GetProductVersion(ByVal strFilePath As String) As String
        Return FileVersionInfo.GetVersionInfo(strFilePath).ProductVersion
    End Function

    Public Function GetFileVersion(ByVal strFilePath As String) As String
        Return FileVersionInfo.GetVersionInfo(strFilePath).FileVersion
    End Function

End Class
