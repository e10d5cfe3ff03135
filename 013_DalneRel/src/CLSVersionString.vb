' Compares dotted version strings such as "1.10.3" part by part through overloaded operators, and
' wraps those operators in named methods that COM callers can use. Each operator splits both
' versions on ".", walks only as many parts as the shorter one has, and compares a part as a
' number when both sides are numeric and as text otherwise. Option Compare Text makes those text
' comparisons case-insensitive, so "1.0A" equals "1.0a". Compare, Equals, <= and >= are built on
' the >, < and = operators.
Option Compare Text

<ComClass(ClsVersionString.ClassId, ClsVersionString.InterfaceId, ClsVersionString.EventsId)>
Public Class ClsVersionString

    ''' <summary>
    ''' These three GUIDs are passed to the ComClass attribute and fix the class, interface and
    ''' events identities that COM clients bind to, so changing one gives those clients a different
    ''' identity.
    ''' </summary>
    Public Const ClassId As String = "71a94eeb-c3e0-49e7-8caf-98b6a1b0e53c"
    Public Const InterfaceId As String = "fa0049ec-4f4c-4106-99ae-f309c2fb0b2b"
    Public Const EventsId As String = "8ef7f60d-cad1-4ab6-930a-a079591bbcbd"

    ''' <summary>
    ''' Raw version text, read directly from both operands by every operator; it stays empty when
    ''' the parameterless constructor is used.
    ''' </summary>
    Private _strVersion As String = ""

    Public Sub New()
    End Sub

    Public Sub New(strVersion As String)
        _strVersion = strVersion
    End Sub

    Public Property Version() As String
        Get
            Return _strVersion
        End Get
        Set(value As String)
            _strVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Each one-argument method compares this instance, as the left operand, with a temporary
    ''' version built from the argument; each ...2 variant compares its two arguments and ignores
    ''' this instance's Version.
    ''' </summary>
    Public Function MayorQue(strVersion As String) As Boolean

        Dim VersionAComparar As New ClsVersionString(strVersion)
        Return Me > VersionAComparar

    End Function

    Public Function MayorQue2(strVersion1 As String, strVersion2 As String) As Boolean

        Dim V1 As New ClsVersionString(strVersion1)
        Dim V2 As New ClsVersionString(strVersion2)

        Return V1 > V2

    End Function

    Public Function MayorIgualQue(strVersion As String) As Boolean

        Dim VersionAComparar As New ClsVersionString(strVersion)
        Return Me >= VersionAComparar


    End Function

    Public Function MayorIgualQue2(strVersion1 As String, strVersion2 As String) As Boolean

        Dim V1 As New ClsVersionString(strVersion1)
        Dim V2 As New ClsVersionString(strVersion2)

        Return V1 >= V2
    End Function

    Public Function MenorQue(strVersion As String) As Boolean

        Dim VersionAComparar As New ClsVersionString(strVersion)
        Return Me < VersionAComparar

    End Function

    Public Function MenorQue2(strVersion1 As String, strVersion2 As String) As Boolean

        Dim V1 As New ClsVersionString(strVersion1)
        Dim V2 As New ClsVersionString(strVersion2)

        Return V1 < V2
    End Function

    Public Function MenorIgualQue(strVersion As String) As Boolean

        Dim VersionAComparar As New ClsVersionString(strVersion)
        Return Me <= VersionAComparar

    End Function

    Public Function MenorIgualQue2(strVersion1 As String, strVersion2 As String) As Boolean

        Dim V1 As New ClsVersionString(strVersion1)
        Dim V2 As New ClsVersionString(strVersion2)

        Return V1 <= V2
    End Function


    Public Function IgualQue(strVersion As String) As Boolean

        Dim VersionAComparar As New ClsVersionString(strVersion)
        Return Me = VersionAComparar

    End Function

    Public Function IgualQue2(strVersion1 As String, strVersion2 As String) As Boolean

        Dim V1 As New ClsVersionString(strVersion1)
        Dim V2 As New ClsVersionString(strVersion2)

        Return V1 = V2
    End Function


    ''' <summary>
    ''' Tests &lt; first and then =. Only common parts are compared, so "1.2" against "1.2.5" is not
    ''' less and counts as equal, giving 0.
    ''' </summary>
    Public Shared Function Compare(ByVal left As ClsVersionString, ByVal right As ClsVersionString) As Integer

        If left < right Then Return -1
        If left = right Then Return 0
        Return 1

    End Function


    ''' <summary>
    ''' Returns True at the first common part where left is greater and False at the first where it
    ''' is smaller, and False when all common parts tie. Example: "1.10" &gt; "1.9" ties 1 with 1,
    ''' then compares 10 with 9 as numbers and returns True. "1.10b" &gt; "1.9" uses text because
    ''' "10b" is not numeric, and "10b" sorts before "9", so it returns False.
    ''' </summary>
    Public Shared Operator >(ByVal left As ClsVersionString, ByVal right As ClsVersionString) As Boolean

        Dim aVersions As String() = Split(left._strVersion, ".", -1, CompareMethod.Text)
        Dim bVersions As String() = Split(right._strVersion, ".", -1, CompareMethod.Text)

        Dim n As Integer = 0

        ' The loop bound is the upper index of the shorter array, so extra parts on the longer
        ' version are never read.
        If aVersions.GetUpperBound(0) < bVersions.GetUpperBound(0) Then
            n = aVersions.GetUpperBound(0)
        Else
            n = bVersions.GetUpperBound(0)
        End If

        For i As Integer = 0 To n

            ' The text branch is taken if either side's part is not numeric, so "2" against "x" is
            ' compared as text.
            Select Case Not IsNumeric(aVersions(i)) Or Not IsNumeric(bVersions(i))
                Case True

                    If aVersions(i) > bVersions(i) Then
                        Return True
                    ElseIf aVersions(i) < bVersions(i) Then
                        Return False
                    Else
                        ' a = b, comparar con el siguiente elemento
                    End If

                Case Else


                    ' IsNumeric accepts values too large for Integer, and CInt then throws an
                    ' OverflowException. Leading zeros are lost here, so "01" and "1" count as the
                    ' same part.
                    Dim a As Integer = CInt(aVersions(i))
                    Dim b As Integer = CInt(bVersions(i))

                    If a > b Then
                        Return True
                    ElseIf a < b Then
                        Return False
                    Else
                        ' a = b, comparar con el siguiente elemento
                    End If

            End Select


        Next

        Return False

    End Operator

    ''' <summary>
    ''' Same walk as &gt; with the tests reversed: True at the first common part where left is
    ''' smaller, and False on a full tie, so "1.2" &lt; "1.2.5" is False.
    ''' </summary>
    Public Shared Operator <(ByVal left As ClsVersionString, ByVal right As ClsVersionString) As Boolean

        Dim aVersions As String() = Split(left._strVersion, ".", -1, CompareMethod.Text)
        Dim bVersions As String() = Split(right._strVersion, ".", -1, CompareMethod.Text)

        Dim n As Integer = 0

        If aVersions.GetUpperBound(0) < bVersions.GetUpperBound(0) Then
            n = aVersions.GetUpperBound(0)
        Else
            n = bVersions.GetUpperBound(0)
        End If

        For i As Integer = 0 To n

            Select Case Not IsNumeric(aVersions(i)) Or Not IsNumeric(bVersions(i))

                Case True

                    If aVersions(i) < bVersions(i) Then
                        Return True
                    ElseIf aVersions(i) > bVersions(i) Then
                        Return False
                    Else
                        ' a=b, comparar con el siguiente elemento
                    End If

                Case Else

                    Dim a As Integer = CInt(aVersions(i))
                    Dim b As Integer = CInt(bVersions(i))

                    If a < b Then
                        Return True
                    ElseIf a > b Then
                        Return False
                    Else
                        ' a=b, comparar con el siguiente elemento
                    End If

            End Select

        Next

        Return False

    End Operator


    '<
    Public Shared Operator <=(ByVal left As ClsVersionString, ByVal right As ClsVersionString) As Boolean

        ' Including = means versions that tie on every common part, such as "1.2" and "1.2.5", are
        ' both <= and >= each other.
        Return left < right OrElse left = right

    End Operator

    '>
    Public Shared Operator >=(ByVal left As ClsVersionString, ByVal right As ClsVersionString) As Boolean

        Return left > right OrElse left = right

    End Operator

    ' <>
    Public Shared Operator <>(ByVal left As ClsVersionString, ByVal right As ClsVersionString) As Boolean


        ' Walks the same common parts as = and returns True at the first difference, so its result
        ' is always the opposite of =.
        Dim aVersions As String() = Split(left._strVersion, ".", -1, CompareMethod.Text)
        Dim bVersions As String() = Split(right._strVersion, ".", -1, CompareMethod.Text)

        Dim n As Integer = 0

        If aVersions.GetUpperBound(0) < bVersions.GetUpperBound(0) Then
            n = aVersions.GetUpperBound(0)
        Else
            n = bVersions.GetUpperBound(0)
        End If

        For i As Integer = 0 To n

            Select Case Not IsNumeric(aVersions(i)) Or Not IsNumeric(bVersions(i))

                Case True

                    If aVersions(i) = bVersions(i) Then

                        ' a = b, comparar con el siguiente elemento

                    Else

                        Return True

                    End If

                Case Else

                    Dim a As Integer = CInt(aVersions(i))
                    Dim b As Integer = CInt(bVersions(i))


                    If a = b Then

                        ' a = b, comparar con el siguiente elemento

                    Else

                        Return True
                    End If

            End Select

        Next

        Return False

    End Operator

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' obj must be a ClsVersionString or Nothing; any other type makes CType throw.
        If obj Is Nothing Then Return False
        Return Me = CType(obj, ClsVersionString)
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Equal versions always share their first part, so only that part is hashed.
        Dim strPrimera As String = Split(_strVersion, ".", -1, CompareMethod.Text)(0)
        ' A numeric first part goes through CDbl and Math.Round before hashing, so "2" and "02"
        ' hash alike, matching = which treats them as equal. A non-numeric first part hashes to 0.
        If IsNumeric(strPrimera) Then Return Math.Round(CDbl(strPrimera)).GetHashCode()
        Return 0
    End Function


    ' (= )
    Public Overloads Shared Operator =(ByVal left As ClsVersionString, ByVal right As ClsVersionString) As Boolean


        Dim aVersions As String() = Split(left._strVersion, ".", -1, CompareMethod.Text)
        Dim bVersions As String() = Split(right._strVersion, ".", -1, CompareMethod.Text)

        Dim n As Integer = 0

        If aVersions.GetUpperBound(0) < bVersions.GetUpperBound(0) Then
            n = aVersions.GetUpperBound(0)
        Else
            n = bVersions.GetUpperBound(0)
        End If

        For i As Integer = 0 To n

            Select Case Not IsNumeric(aVersions(i)) Or Not IsNumeric(bVersions(i))

                Case True

                    If aVersions(i) = bVersions(i) Then

                        ' a = b, comparar con el siguiente elemento

                    Else

                        Return False

                    End If

                Case Else

                    Dim a As Integer = CInt(aVersions(i))
                    Dim b As Integer = CInt(bVersions(i))


                    If a = b Then

                        ' a = b, comparar con el siguiente elemento

                    Else

                        Return False
                    End If

            End Select

        Next

        Return True

    End Operator

End Class
