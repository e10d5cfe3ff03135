' Stores ordered key/value string pairs and converts them to and from one text of the form
' key=value;key=value, with ItemSeparator and AssignmentCharacter used in both directions.
' Lookups, containment tests and removals match pairs by their text, not by instance. Duplicates
' are allowed, and the First and Last variants scan from opposite ends, so which duplicate is
' found depends on direction. Option Compare Text makes every = string comparison here
' case-insensitive.
Option Compare Text
Option Explicit On
Option Infer Off

Imports System.Text

<ComClass(ListaParClaveValor.ClassId, ListaParClaveValor.InterfaceId, ListaParClaveValor.EventsId)> _
Public Class ListaParClaveValor
    Inherits List(Of ParClaveValor)

    Public Const ClassId As String = "fcebdd0a-1f7a-4bc6-9875-0d348151a4af"
    Public Const InterfaceId As String = "14f00dcc-7af6-4443-ae5d-7245782e2ecd"
    Public Const EventsId As String = "b7a1386b-4f64-4578-a69a-75ea5d5890e6"

    ''' <summary>
    ''' The same two settings drive both parsing and formatting, so text from ToString parses back
    ''' with AddFromCSV as long as no key or value contains either character.
    ''' </summary>
    Private _itemSeparator As String = ";"
    Private _assignmentCharacter As String = "="

    Public ReadOnly Shadows Property Count As Integer
        Get
            Return MyBase.Count
        End Get
    End Property
    Public Shadows Function Add(ByVal value As ParClaveValor) As Integer
        MyBase.Add(value)
        ' MyBase.LastIndexOf compares by instance and the new pair is last, so this returns Count
        ' - 1.
        Return MyBase.LastIndexOf(value)
    End Function
    Public Function AddKeyValue(ByVal key As String, ByVal value As String) As Integer
        Dim unPar As New ParClaveValor With {.Key = key, .Value = value}
        Return Add(unPar)
    End Function
    Public Sub AddFromCSV(ByVal csvString As String)

        ' Drops one leading and one trailing separator, so ";a=1;b=2;" is parsed as "a=1;b=2".
        If csvString.StartsWith(_itemSeparator) Then _
csvString = csvString.Substring(1)
        If csvString.EndsWith(_itemSeparator) Then _
csvString = csvString.Substring(0, csvString.Length - 1)

        ' El item separator tiene que tener obligatoriamente longitud 1

        Dim itemList As String() = _
csvString.Split(_itemSeparator)

        ' Pairs are added one at a time, so when a later item is malformed the earlier ones are
        ' already in the list as the exception is raised.
        For Each unItem As String In itemList
            Dim vals As String() = unItem.Split(_assignmentCharacter)
            ' Each item needs exactly one assignment character: "a=b=c" splits into three parts,
            ' and an empty item, as from "" or "a=1;;b=2", gives one part; both cases throw.
            If vals.Length <> 2 Then Throw New ArgumentException("El substring " & unItem & " no contiene el " & "carácter de asignación " & _assignmentCharacter)
            AddKeyValue(vals(0), vals(1))
        Next unItem
    End Sub
    Public Overloads Function Contains(ByVal value As ParClaveValor) As Boolean
        ' Matches by text, so a different instance holding "KEY"/"Val" is found for a stored
        ' "key"/"val"; the argument's Key and Value must not be Nothing because ToLower is called
        ' on them.
        Return Any(Function(x) x.Key = value.Key.ToLower _
And x.Value = value.Value.ToLower)
    End Function
    Public Function ContainsKeyValue(ByVal key As String, _
ByVal value As String) As Boolean
        Return Any(Function(x) x.Key = key.ToLower _
And x.Value = value.ToLower)
    End Function
    Public Function ContainsKey(ByVal key As String) As Boolean
        ' Ignores values and is true if any pair has this key.
        Return Any(Function(x) x.Key.ToLower = key.ToLower)
    End Function
    Public Function ContainsValue(ByVal value As String) As Boolean
        Return Any(Function(x) x.Value.ToLower = value.ToLower)
    End Function
    Public Shadows Sub Clear()
        MyBase.Clear()
    End Sub
    Public Function IndexOfKeyValue(ByVal key As String, _
ByVal value As String) As Integer

        ' Returns the position of the first pair from the start whose key and value both match, or
        ' -1.
        For n As Integer = 0 To MyBase.Count - 1
            If MyBase.Item(n).Key.ToLower = key.ToLower _
AndAlso MyBase.Item(n).Value.ToLower = value.ToLower Then Return n
        Next n
        Return -1
    End Function
    Public Overloads Function IndexOf(ByVal unItem As ParClaveValor) _
As Integer
        ' Replaces the base instance match with a text match, and Remove relies on this.
        Return IndexOfKeyValue(unItem.Key, unItem.Value)
    End Function
    Public Function IndexOfKey(ByVal key As String) As Integer
        For n As Integer = 0 To MyBase.Count - 1
            If MyBase.Item(n).Key.ToLower = key.ToLower Then Return n
        Next n
        Return -1
    End Function
    Public Function IndexOfValue(ByVal value As String) As Integer
        For n As Integer = 0 To MyBase.Count - 1
            If MyBase.Item(n).Value.ToLower = value.ToLower Then Return n
        Next n
        Return -1
    End Function
    Public Function LastIndexOfKeyValue(ByVal key As String, _
ByVal value As String) As Integer

        ' Same match as IndexOfKeyValue but from the end, so among duplicates the last one wins.
        For n As Integer = MyBase.Count - 1 To 0 Step -1
            If MyBase.Item(n).Key.ToLower = key.ToLower _
AndAlso MyBase.Item(n).Value.ToLower = value.ToLower Then Return n
        Next n
        Return -1
    End Function
    Public Overloads Function LastIndexOf(ByVal unItem As ParClaveValor) _
As Integer
        Return LastIndexOfKeyValue(unItem.Key, unItem.Value)
    End Function
    Public Function LastIndexOfKey(ByVal key As String) As Integer
        For n As Integer = MyBase.Count - 1 To 0 Step -1
            If MyBase.Item(n).Key.ToLower = key.ToLower Then Return n
        Next n
        Return -1
    End Function
    Public Function LastIndexOfValue(ByVal value As String) As Integer
        For n As Integer = MyBase.Count - 1 To 0 Step -1
            If MyBase.Item(n).Value.ToLower = value.ToLower Then Return n
        Next n
        Return -1
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal value As ParClaveValor)
        MyBase.Insert(index, value)
    End Sub
    Public Function RemoveKeyValue(ByVal key As String, _
ByVal value As String) As Boolean
        ' Only the first matching pair is removed; False means the list is unchanged.
        Dim index As Integer = IndexOfKeyValue(key, value)
        If index = -1 Then Return False
        MyBase.RemoveAt(index)
        Return True
    End Function
    Public Overloads Function Remove(ByVal value As ParClaveValor) As Boolean
        ' Can remove an earlier pair with equal text instead of the instance passed in.
        Dim index As Integer = IndexOf(value)
        If index = -1 Then Return False
        MyBase.RemoveAt(index)
        Return True
    End Function
    Public Shadows Sub RemoveAt(ByVal index As Integer)
        MyBase.RemoveAt(index)
    End Sub
    Public Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator()
    End Function
    Default Public Shadows Property Item(ByVal index As Integer) As ParClaveValor
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal value As ParClaveValor)
            MyBase.Item(index) = value
        End Set
    End Property
    ''' <summary>
    ''' Not checked here, but AddFromCSV trims with Substring(1), which assumes a one-character
    ''' separator.
    ''' </summary>
    Public Property ItemSeparator As String
        Get
            Return _itemSeparator
        End Get
        Set(value As String)
            _itemSeparator = value
        End Set
    End Property
    Public Property AssignmentCharacter As String
        Get
            Return _assignmentCharacter
        End Get
        Set(value As String)
            _assignmentCharacter = value
        End Set
    End Property
    ''' <summary>
    ''' Keys come out in list order, with duplicates kept.
    ''' </summary>
    Public Function Keys() As ListaStrings
        Dim sl As New ListaStrings
        For Each unPar As ParClaveValor In Me
            sl.Add(unPar.Key)
        Next unPar
        Return sl
    End Function
    Public Function Values() As ListaStrings
        Dim sl As New ListaStrings
        For Each unPar As ParClaveValor In Me
            sl.Add(unPar.Value)
        Next unPar
        Return sl
    End Function
    Public Overrides Function ToString() As String
        Dim sb As New StringBuilder
        For Each cv As ParClaveValor In Me
            Dim substring As String = cv.Key &
_assignmentCharacter & cv.Value

            ' The separator goes only between pairs, so (a,1),(b,2) gives "a=1;b=2" and an empty
            ' list gives "".
            If sb.Length > 0 Then sb.Append(_itemSeparator)

            sb.Append(substring)
        Next cv
        Return sb.ToString
    End Function
    Public Function FirstOrDefault() As ParClaveValor
        Return MyBase.FirstOrDefault
    End Function
    Public Function LastOrDefault() As ParClaveValor
        Return MyBase.LastOrDefault
    End Function
    Public Function GetAndRemoveFirst() As ParClaveValor
        ' Returns Nothing for an empty list instead of throwing.
        If MyBase.Count = 0 Then Return Nothing
        Dim res As ParClaveValor = MyBase.Item(0)
        MyBase.RemoveAt(0)
        Return res
    End Function
    Public Function GetAndRemoveLast() As ParClaveValor
        If MyBase.Count = 0 Then Return Nothing
        Dim index As Integer = MyBase.Count - 1
        Dim res As ParClaveValor = MyBase.Item(index)
        MyBase.RemoveAt(index)
        Return res
    End Function

End Class
