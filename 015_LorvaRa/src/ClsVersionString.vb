' Compares dotted version strings part by part. The relational operators split both strings on
' dots and walk only as many parts as the shorter one has, so "1.2" equals "1.2.5". A pair of
' parts where both are numeric compares as Integer; otherwise it compares as text, which Option
' Compare Text makes case-insensitive. The named methods such as MayorQue build temporary
' instances from strings, comparing either against this instance's Version or between two given
' strings. Compare maps the same results to -1, 0 or 1.
Option Compare Text
<System.Runtime.InteropServices.ComVisible(True), ComClass(ClsVersionString.ClassId, ClsVersionString.InterfaceId, ClsVersionString.EventsId)>
Public Class ClsVersionString

#Region "*** Propiedades y Eventos para COM. No tocar. **************************************"
    Public Const ClassId As String = "0f79ad24-9b68-42cb-b580-c532e1fc9954"
    Public Const InterfaceId As String = "58b0f000-1dac-4a3b-8d5e-957c3ace5084"
    Public Const EventsId As String = "53282749-9f31-46a9-b696-36ee3b650745"

#End Region

#Region "Inicializacion"
    ''' <summary>
    ''' Defaults to "" so an instance made with the parameterless constructor, which COM creation
    ''' uses, still has a version to compare.
    ''' </summary>
    Private _strVersion As String = ""
#End Region

#Region "Constructor"

    Sub New()
    End Sub
    Sub New(ByVal strVersion As String)
        _strVersion = strVersion
    End Sub
#End Region

#Region "Propiedades"

    Public Property Version() As String
        Get
            Return _strVersion
        End Get
        Set(value As String)
            _strVersion = value
        End Set
    End Property

#End Region
#Region "Metodos"
    ''' <summary>
    ''' Puts this instance's Version on the left and strVersion on the right. The other one-argument
    ''' methods keep the same order, and the methods ending in 2 compare their first argument
    ''' against their second.
    ''' </summary>
    Function MayorQue(ByVal strVersion As String) As Boolean
        Dim pvVersion As New ClsVersionString(strVersion)
        Return Me > pvVersion

    End Function
    Function MayorQue2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Dim pvVersion1 As New ClsVersionString(strVersion1)
        Dim pvVersion2 As New ClsVersionString(strVersion2)
        Return pvVersion1 > pvVersion2

    End Function

    Function MayorIgualQue(ByVal strVersion As String) As Boolean
        Dim pvVersion As New ClsVersionString(strVersion)
        Return Me >= pvVersion

    End Function
    Function MayorIgualQue2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Dim pvVersion1 As New ClsVersionString(strVersion1)
        Dim pvVersion2 As New ClsVersionString(strVersion2)
        Return pvVersion1 >= pvVersion2

    End Function

    Function MenorQue(ByVal strVersion As String) As Boolean
        Dim pvVersion As New ClsVersionString(strVersion)
        Return Me < pvVersion

    End Function
    Function MenorQue2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Dim pvVersion1 As New ClsVersionString(strVersion1)
        Dim pvVersion2 As New ClsVersionString(strVersion2)
        Return pvVersion1 < pvVersion2

    End Function

    Function MenorIgualQue(ByVal strVersion As String) As Boolean
        Dim pvVersion As New ClsVersionString(strVersion)
        Return Me <= pvVersion

    End Function
    Function MenorIgualQue2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Dim pvVersion1 As New ClsVersionString(strVersion1)
        Dim pvVersion2 As New ClsVersionString(strVersion2)
        Return pvVersion1 <= pvVersion2

    End Function

    Function IgualQue(ByVal strVersion As String) As Boolean
        Dim pvVersion As New ClsVersionString(strVersion)
        Return Me = pvVersion

    End Function
    Function IgualQue2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Dim pvVersion1 As New ClsVersionString(strVersion1)
        Dim pvVersion2 As New ClsVersionString(strVersion2)
        Return pvVersion1 = pvVersion2

    End Function

    ''' <summary>
    ''' Checks &lt; first and then =, so each call may split both strings twice. Any pair that is
    ''' neither less nor equal counts as greater.
    ''' </summary>
    Public Shared Function Compare(left As ClsVersionString, right As ClsVersionString) As Integer
        If left < right Then
            Return -1
        ElseIf left = right Then
            Return 0
        Else
            Return 1
        End If
    End Function


    ''' <summary>
    ''' A Nothing operand throws NullReferenceException when its _strVersion is read. The same holds
    ''' for every comparison operator in this class.
    ''' </summary>
    Public Shared Operator >(left As ClsVersionString, right As ClsVersionString) As Boolean
        ' Split yields the parts, so "1.10.3" gives "1", "10" and "3". minComponents holds the
        ' upper bound (last index) of the shorter array, not a count, so the loop visits every
        ' shared part and no index goes past either array.
        Dim leftComponents As String() = Split(left._strVersion, ".")
        Dim rightComponents As String() = Split(right._strVersion, ".")
        Dim minComponents As Integer = 0
        If leftComponents.GetUpperBound(0) < rightComponents.GetUpperBound(0) Then
            minComponents = leftComponents.GetUpperBound(0)
        Else
            minComponents = rightComponents.GetUpperBound(0)
        End If

        For cont As Integer = 0 To minComponents
            ' Text comparison is used as soon as either part is not numeric. "1.2a" against "1.10"
            ' compares "2a" with "10" as text and finds "2a" greater, whereas "1.10" against "1.9"
            ' compares 10 with 9 as numbers.
            If Not IsNumeric(leftComponents(cont)) Or Not IsNumeric(rightComponents(cont)) Then
                Dim leftString As String = leftComponents(cont)
                Dim rightString As String = rightComponents(cont)
                If leftString > rightString Then
                    Return True
                ElseIf leftString < rightString Then
                    Return False
                Else
                    Continue For
                End If
            Else

                ' A numeric part too big for Integer, such as "99999999999", makes CInt throw an
                ' OverflowException.
                Dim leftNumber As Integer = CInt(leftComponents(cont))
                Dim rightNumber As Integer = CInt(rightComponents(cont))
                If leftNumber > rightNumber Then
                    Return True
                ElseIf leftNumber < rightNumber Then
                    Return False
                Else
                    Continue For
                End If
            End If

        Next

        ' Every shared part was equal, so the versions tie and "greater" is False. A longer
        ' version is never greater than its own prefix.
        Return False
    End Operator
    ''' <summary>
    ''' Mirrors the &gt; operator with the part comparisons reversed, and on a full tie it also
    ''' returns False.
    ''' </summary>
    Public Shared Operator <(left As ClsVersionString, right As ClsVersionString) As Boolean
        Dim leftComponents As String() = Split(left._strVersion, ".")
        Dim rightComponents As String() = Split(right._strVersion, ".")
        Dim minComponents As Integer = 0
        If leftComponents.GetUpperBound(0) < rightComponents.GetUpperBound(0) Then
            minComponents = leftComponents.GetUpperBound(0)
        Else
            minComponents = rightComponents.GetUpperBound(0)
        End If

        For cont As Integer = 0 To minComponents
            If Not IsNumeric(leftComponents(cont)) Or Not IsNumeric(rightComponents(cont)) Then
                Dim leftString As String = leftComponents(cont)
                Dim rightString As String = rightComponents(cont)
                If leftString < rightString Then
                    Return True
                ElseIf leftString > rightString Then
                    Return False
                Else
                    Continue For
                End If
            Else

                Dim leftNumber As Integer = CInt(leftComponents(cont))
                Dim rightNumber As Integer = CInt(rightComponents(cont))
                If leftNumber < rightNumber Then
                    Return True
                ElseIf leftNumber > rightNumber Then
                    Return False
                Else
                    Continue For
                End If
            End If

        Next

        Return False
    End Operator
    Public Shared Operator <=(left As ClsVersionString, right As ClsVersionString) As Boolean
        ' Built from < and =, so both loops may run. Because extra parts are ignored, "1.2" <=
        ' "1.2.9" and "1.2.9" <= "1.2" are both True.
        Return left < right OrElse left = right
    End Operator
    Public Shared Operator >=(left As ClsVersionString, right As ClsVersionString) As Boolean
        Return left > right OrElse left = right
    End Operator

    ''' <summary>
    ''' Gives the opposite of = for every pair. It returns True at the first shared part that
    ''' differs and False when all shared parts match.
    ''' </summary>
    Public Shared Operator <>(left As ClsVersionString, right As ClsVersionString) As Boolean
        Dim leftComponents As String() = Split(left._strVersion, ".")
        Dim rightComponents As String() = Split(right._strVersion, ".")
        Dim minComponents As Integer = 0
        If leftComponents.GetUpperBound(0) < rightComponents.GetUpperBound(0) Then
            minComponents = leftComponents.GetUpperBound(0)
        Else
            minComponents = rightComponents.GetUpperBound(0)
        End If

        For cont As Integer = 0 To minComponents
            If Not IsNumeric(leftComponents(cont)) Or Not IsNumeric(rightComponents(cont)) Then
                Dim leftString As String = leftComponents(cont)
                Dim rightString As String = rightComponents(cont)
                If leftString = rightString Then
                    Continue For
                Else
                    Return True
                End If
            Else

                Dim leftNumber As Integer = CInt(leftComponents(cont))
                Dim rightNumber As Integer = CInt(rightComponents(cont))
                If leftNumber = rightNumber Then
                    Continue For
                Else
                    Return True
                End If
            End If

        Next

        Return False
    End Operator
    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing Then Return False
        ' An argument that is not a ClsVersionString makes DirectCast throw InvalidCastException
        ' rather than return False.
        Dim pv As ClsVersionString = DirectCast(obj, ClsVersionString)
        Return Me = pv
    End Function
    Public Overrides Function GetHashCode() As Integer
        ' Equality ignores extra parts and compares text parts loosely, so one shared value keeps
        ' every pair of equal versions in the same bucket.
        Return 0
    End Function
    ''' <summary>
    ''' True when every shared part matches, with numbers compared by value and text ignoring case.
    ''' So "1.02" equals "1.2" and "1.A" equals "1.a".
    ''' </summary>
    Public Shared Operator =(left As ClsVersionString, right As ClsVersionString) As Boolean
        Dim leftComponents As String() = Split(left._strVersion, ".")
        Dim rightComponents As String() = Split(right._strVersion, ".")
        Dim minComponents As Integer = 0
        If leftComponents.GetUpperBound(0) < rightComponents.GetUpperBound(0) Then
            minComponents = leftComponents.GetUpperBound(0)
        Else
            minComponents = rightComponents.GetUpperBound(0)
        End If

        For cont As Integer = 0 To minComponents
            If Not IsNumeric(leftComponents(cont)) Or Not IsNumeric(rightComponents(cont)) Then
                Dim leftString As String = leftComponents(cont)
                Dim rightString As String = rightComponents(cont)
                If leftString = rightString Then
                    Continue For
                Else
                    Return False
                End If
            Else

                Dim leftNumber As Integer = CInt(leftComponents(cont))
                Dim rightNumber As Integer = CInt(rightComponents(cont))
                If leftNumber = rightNumber Then
                    Continue For
                Else
                    Return False
                End If
            End If

        Next

        Return True
    End Operator

#End Region
End Class
