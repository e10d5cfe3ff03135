''' <summary>
''' COM-visible list of InfoSO that re-declares its main members with Shadows, each forwarding to
''' the base List(Of InfoSO), and adds queue-like helpers that read and remove from either end. The
''' helpers return Nothing on an empty list where the base calls would throw.
''' </summary>
<ComClass(ListaInfoSO.ClassId, ListaInfoSO.InterfaceId, ListaInfoSO.EventsId)>
Public Class ListaInfoSO
    Inherits List(Of InfoSO)

    Public Const ClassId As String = "e5ea06a7-8cd8-4caf-bf1c-9973da183720"
    Public Const InterfaceId As String = "648221ef-446d-416f-9469-0b38206ef0fc"
    Public Const EventsId As String = "2ff586d8-1c89-42f3-b8cc-91d991462d1b"

    ''' <summary>
    ''' Returns the new item's position. The value was just appended, so LastIndexOf, searching from
    ''' the end, finds it first: with 3 items already present it returns 3, even if the same
    ''' instance or Nothing appears earlier.
    ''' </summary>
    Public Shadows Function Add(value As InfoSO) As Integer
        MyBase.Add(value)
        Return LastIndexOf(value)
    End Function

    Public Shadows ReadOnly Property Count As Integer
        Get
            Return MyBase.Count
        End Get
    End Property

    ''' <summary>
    ''' This returns the non-generic IEnumerator, so items come out typed as Object.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator
    End Function

    Public Shadows Sub Clear()
        MyBase.Clear()
    End Sub

    Public Shadows Function Contains(value As InfoSO) As Boolean
        Return MyBase.Contains(value)
    End Function

    Public Shadows Function IndexOf(value As InfoSO) As Integer
        Return MyBase.IndexOf(value)
    End Function

    Public Shadows Sub Insert(index As Integer, value As InfoSO)
        MyBase.Insert(index, value)
    End Sub

    Default Public Shadows Property Item(index As Integer) As InfoSO
        Get
            Return MyBase.Item(index)
        End Get
        Set(value As InfoSO)
            MyBase.Item(index) = value
        End Set
    End Property

    Public Shadows Sub Remove(value As InfoSO)
        MyBase.Remove(value)
    End Sub

    Public Shadows Sub RemoveAt(index As Integer)
        MyBase.RemoveAt(index)
    End Sub

    ''' <summary>
    ''' Reads without removing and returns Nothing on an empty list.
    ''' </summary>
    Public Shadows Function FirstOrDefault() As InfoSO
        Return Enumerable.FirstOrDefault(Of InfoSO)(Me)
    End Function

    Public Shadows Function LastOrDefault() As InfoSO
        Return Enumerable.LastOrDefault(Of InfoSO)(Me)
    End Function

    Public Shadows Function GetAndRemoveFirst() As InfoSO
        ' Without this guard, Item(0) would throw ArgumentOutOfRangeException on an empty list.
        If MyBase.Count = 0 Then
            Return Nothing
        End If
        ' The item is read before RemoveAt shifts the remaining elements down by one.
        Dim primero As InfoSO = MyBase.Item(0)
        MyBase.RemoveAt(0)
        Return primero
    End Function

    Public Shadows Function GetAndRemoveLast() As InfoSO
        If MyBase.Count = 0 Then
            Return Nothing
        End If
        ' The last index is Count - 1; for 4 items it is 3.
        Dim ultimo As Integer = MyBase.Count - 1
        Dim valor As InfoSO = MyBase.Item(ultimo)
        MyBase.RemoveAt(ultimo)
        Return valor
    End Function
End Class
