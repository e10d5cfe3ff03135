' A string list for COM clients, built on List(Of String), that adds case-insensitive lookup, CSV
' split and join, and take-and-remove helpers for both ends. Many members only redeclare a base
' member with Overloads or Shadows and forward to MyBase, which puts them on this class's own
' surface. The lookup members (CountValue, IndexOf, LastIndexOf, Contains, Remove) lower-case both
' sides with ToLower before comparing, so a Nothing item or argument throws there. Remove depends
' on the shadowed IndexOf.
Option Compare Text
<ComClass(ListaStrings.ClassId, ListaStrings.InterfaceId, ListaStrings.EventsId)> _
Public Class ListaStrings
    Inherits List(Of String)


    Public Sub New()
        MyBase.new()
    End Sub


#Region "COM GUIDs"
    ' These GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "a4d778d3-a41f-4b55-9b2f-258ad03ed1fd"
    Public Const InterfaceId As String = "c43deeda-b7c3-42f0-bf00-64383b14e445"
    Public Const EventsId As String = "fe21c584-a4af-4b3b-b3dc-8e2c9c6c5bc6"
#End Region

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.

    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator
        ' The base List's enumerator is handed back as the non-generic IEnumerator.
        Return MyBase.GetEnumerator
    End Function

    Public Overloads Sub Clear()
        MyBase.Clear()
    End Sub

    Overloads ReadOnly Property Count() As Integer
        Get
            Return MyBase.Count
        End Get
    End Property


    Public Function CountValue(ByVal value As String) As Integer
        ' Counts case-insensitive matches, so {"Ab","aB","c"} with "AB" gives 2.
        Return Linq.Enumerable.Where(Of String)(Me, Function(f) f.ToLower = value.ToLower).Count
    End Function


    Public Overloads Sub AddRange(ByVal otherList As ListaStrings)
        ' A ListaStrings is itself a List(Of String), so the base AddRange accepts it and appends
        ' its items in order.
        MyBase.AddRange(otherList)
    End Sub

    Public Sub AddFromCSV(ByVal csv As String, ByVal separator As String)
        ' CChar keeps only the first character, so a separator of "; " splits on ';' alone.
        Dim separators() As Char = {CChar(separator)}
        ' Split keeps empty fields, so "a,,b" adds "a", "" and "b", and an empty csv adds one
        ' empty string.
        MyBase.AddRange(csv.Split(separators))
    End Sub

    Public Overloads Function ToCSV(ByVal separator As String) As String
        ' With no seed, the first item starts the result: {"a","b","c"} with "," gives "a,b,c", a
        ' single item comes back unchanged, and an empty list throws InvalidOperationException.
        Return Linq.Enumerable.Aggregate(Of String)( _
               Me, _
               Function(result, item) result & separator & item _
               )
    End Function

    Public Overloads Function ToArray() As String()
        Return MyBase.ToArray
    End Function

    Public Overloads Default Property Item(ByVal index As Integer) As String
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal Value As String)
            MyBase.Item(index) = Value
        End Set
    End Property


    Public Shadows Function IndexOf(ByVal unString As String) As Integer
        Dim cnt As Integer = MyBase.Count - 1
        ' Scans forward and stops at the first match, so in {"x","Y","y"} IndexOf("y") is 1, while
        ' LastIndexOf below scans backward and gives 2.
        For i As Integer = 0 To cnt
            ' aquí el CompareText sirve para comparar sin distinguir entre mayúculas y minúsculas
            If MyBase.Item(i).ToLower = unString.ToLower Then
                IndexOf = i
                Exit Function
            End If
        Next i
        IndexOf = -1
    End Function
    Public Shadows Function LastIndexOf(ByVal unString As String) As Integer
        Dim cnt As Integer = MyBase.Count - 1
        For i As Integer = cnt To 0 Step -1
            ' aquí el CompareText sirve para comparar sin distinguir entre mayúculas y minúsculas
            If MyBase.Item(i).ToLower = unString.ToLower Then
                LastIndexOf = i
                Exit Function
            End If
        Next i
        LastIndexOf = -1
    End Function

    Shadows Function Contains(ByVal unString As String) As Boolean
        Return Linq.Enumerable.Any(Of String)(Me, Function(f) f.ToLower = unString.ToLower)
    End Function

    ''' <summary>
    ''' Removes only the first case-insensitive match found by the shadowed IndexOf, and returns
    ''' False with the list unchanged when there is none.
    ''' </summary>
    Shadows Function Remove(ByVal unString As String) As Boolean
        Dim index As Integer
        index = Me.IndexOf(unString)
        If index = -1 Then
            Return False
        End If
        MyBase.RemoveAt(index)
        Return True
    End Function

    Shadows Sub RemoveAt(ByVal index As Integer)
        MyBase.RemoveAt(index)
    End Sub


    Public Function GetFirstAndRemove() As String
        Dim primero As String
        ' There is no empty check, so an empty list throws ArgumentOutOfRangeException here,
        ' whereas GetAndRemoveFirst returns Nothing.
        primero = MyBase.Item(0)
        MyBase.RemoveAt(0)
        Return primero
    End Function

    Public Function GetLastAndremove() As String
        ' On an empty list the index is -1, and the next line throws.
        Dim index As Integer = MyBase.Count - 1
        Dim ultimo As String
        ultimo = MyBase.Item(index)
        MyBase.RemoveAt(index)
        Return ultimo
    End Function

    Shadows Function Add(ByVal value As String) As Integer
        MyBase.Add(value)
        ' The appended item is the last one equal to value, so the base LastIndexOf gives Count -
        ' 1; the base compares by exact match, not case-insensitively.
        Return MyBase.LastIndexOf(value)
    End Function

    Shadows Sub Insert(ByVal index As Integer, ByVal value As String)
        MyBase.Insert(index, value)
    End Sub

    Public Function FirstOrDefault() As String
        ' Returns Nothing on an empty list and removes nothing.
        Return Linq.Enumerable.FirstOrDefault(Of String)(Me)
    End Function

    Public Function LastOrDefault() As String
        Return Linq.Enumerable.LastOrDefault(Of String)(Me)
    End Function


    Public Function GetAndRemoveFirst() As String
        ' An empty list yields Nothing instead of an exception.
        If MyBase.Count = 0 Then
            Return Nothing
        End If
        Dim retn As String = MyBase.Item(0)
        MyBase.RemoveAt(0)
        Return retn
    End Function

    Public Function GetAndRemoveLast() As String
        If MyBase.Count = 0 Then
            Return Nothing
        End If
        Dim index As Integer = MyBase.Count - 1
        Dim retn As String = MyBase.Item(index)
        MyBase.RemoveAt(index)
        Return retn
    End Function
End Class
