''' <summary>
''' A four-part version (Major.Minor.Build.Revision) that can be set part by part or from text and
''' compared with another version, given as ClsVersion or as text. Parts left out count as 0, so
''' "1.2" equals "1.2.0.0".
''' </summary>
Public Class ClsVersion

    Public Property Major As Integer
    Public Property Minor As Integer
    Public Property Build As Integer
    Public Property Revision As Integer

    Public Sub New()
    End Sub

    Public Sub New(ByVal ver As System.Version)
        Major = ver.Major
        Minor = ver.Minor
        Build = Math.Max(ver.Build, 0)
        Revision = Math.Max(ver.Revision, 0)
    End Sub

    Public Sub New(ByVal versionString As String)
        FromString(versionString)
    End Sub

    ''' <summary>
    ''' Takes up to four dot-separated numbers; a part that is not a number throws FormatException.
    ''' </summary>
    Public Sub FromString(ByVal versionString As String)
        Dim partes As String() = versionString.Trim.Split("."c)
        Dim valores(3) As Integer
        For i As Integer = 0 To Math.Min(partes.Length, 4) - 1
            valores(i) = Integer.Parse(partes(i))
        Next
        Major = valores(0)
        Minor = valores(1)
        Build = valores(2)
        Revision = valores(3)
    End Sub

    Public Overrides Function ToString() As String
        Return String.Format("{0}.{1}.{2}.{3}", Major, Minor, Build, Revision)
    End Function

    ''' <summary>
    ''' Negative when this version is lower, 0 when equal, positive when higher.
    ''' </summary>
    Private Function Comparar(ByVal v As ClsVersion) As Integer
        Return New System.Version(Major, Minor, Build, Revision).CompareTo(New System.Version(v.Major, v.Minor, v.Build, v.Revision))
    End Function

    Public Function IgualQue(ByVal v As ClsVersion) As Boolean
        Return Comparar(v) = 0
    End Function
    Public Function IgualQue(ByVal versionString As String) As Boolean
        Return IgualQue(New ClsVersion(versionString))
    End Function
    Public Function DistintoDe(ByVal v As ClsVersion) As Boolean
        Return Comparar(v) <> 0
    End Function
    Public Function DistintoDe(ByVal versionString As String) As Boolean
        Return DistintoDe(New ClsVersion(versionString))
    End Function
    Public Function MayorQue(ByVal v As ClsVersion) As Boolean
        Return Comparar(v) > 0
    End Function
    Public Function MayorQue(ByVal versionString As String) As Boolean
        Return MayorQue(New ClsVersion(versionString))
    End Function
    Public Function MayorIgualQue(ByVal v As ClsVersion) As Boolean
        Return Comparar(v) >= 0
    End Function
    Public Function MayorIgualQue(ByVal versionString As String) As Boolean
        Return MayorIgualQue(New ClsVersion(versionString))
    End Function
    Public Function MenorQue(ByVal v As ClsVersion) As Boolean
        Return Comparar(v) < 0
    End Function
    Public Function MenorQue(ByVal versionString As String) As Boolean
        Return MenorQue(New ClsVersion(versionString))
    End Function
    Public Function MenorIgualQue(ByVal v As ClsVersion) As Boolean
        Return Comparar(v) <= 0
    End Function
    Public Function MenorIgualQue(ByVal versionString As String) As Boolean
        Return MenorIgualQue(New ClsVersion(versionString))
    End Function

End Class
