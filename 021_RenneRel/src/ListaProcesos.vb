' Holds InfoProceso items in a COM-visible list whose Shadows members forward to the base List(Of
' InfoProceso), with pop helpers for either end. GetProcessWithID searches by exact ID.
' GetProcessesWithName searches by name, ignoring case, and Option Compare Text makes every =
' string comparison here case-insensitive.
Option Compare Text
Option Explicit On
Option Infer Off
Option Strict On

<ComClass(ListaProcesos.ClassId, ListaProcesos.InterfaceId, ListaProcesos.EventsId)> _
Public Class ListaProcesos
    Inherits List(Of InfoProceso)

    Public Const ClassId As String = "ac5fe643-46ca-481d-82af-a9e8f25261a3"
    Public Const InterfaceId As String = "e1f894aa-7fd3-4c99-a9cc-330b055f7272"
    Public Const EventsId As String = "eb8b8189-ce64-4b42-b670-87a6c815845c"

    Public Shadows Function Add(ByVal value As InfoProceso) As Integer
        MyBase.Add(value)
        ' The value was just appended, so LastIndexOf, which searches from the end, returns Count
        ' - 1.
        Return LastIndexOf(value)
    End Function
    Public ReadOnly Shadows Property Count As Integer
        Get
            Return MyBase.Count
        End Get
    End Property
    Public Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator()
    End Function
    Public Shadows Sub Clear()
        MyBase.Clear()
    End Sub
    Public Shadows Function Contains(ByVal value As InfoProceso) As Boolean
        Return MyBase.Contains(value)
    End Function
    Public Shadows Function IndexOf(ByVal value As InfoProceso) As Integer
        Return MyBase.IndexOf(value)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal value As InfoProceso)
        MyBase.Insert(index, value)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As InfoProceso
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal value As InfoProceso)
            MyBase.Item(index) = value
        End Set
    End Property
    Public Shadows Sub Remove(ByVal value As InfoProceso)
        MyBase.Remove(value)
    End Sub
    Public Shadows Sub RemoveAt(ByVal index As Integer)
        MyBase.RemoveAt(index)
    End Sub
    Public Function FirstOrDefault() As InfoProceso
        Return MyBase.FirstOrDefault
    End Function
    Public Function LastOrDefault() As InfoProceso
        Return MyBase.LastOrDefault
    End Function
    Public Function GetAndRemoveFirst() As InfoProceso
        ' Returns Nothing for an empty list instead of throwing.
        If MyBase.Count = 0 Then Return Nothing
        Dim res As InfoProceso = MyBase.Item(0)
        MyBase.RemoveAt(0)
        Return res
    End Function
    Public Function GetAndRemoveLast() As InfoProceso
        If MyBase.Count = 0 Then Return Nothing
        Dim index As Integer = MyBase.Count - 1
        Dim res As InfoProceso = MyBase.Item(index)
        MyBase.RemoveAt(index)
        Return res
    End Function
    Public Function GetProcessWithID(ByVal processID As Integer) As InfoProceso
        ' Calls the LINQ FirstOrDefault with a predicate, not the parameterless one above. When
        ' IDs repeat, the first match wins, and no match gives Nothing.
        Return _
Me.FirstOrDefault(Function(p) p.ProcessID = processID)
    End Function
    Public Function GetProcessesWithName(ByVal processName As String) As ListaProcesos
        ' The result is always a new list, empty when nothing matches and never Nothing.
        Dim lp As New ListaProcesos
        For Each p As InfoProceso In _
Me.Where(Function(x) x.ProcessName.ToLower = processName.ToLower)
            lp.Add(p)
        Next p
        Return lp
    End Function

End Class
