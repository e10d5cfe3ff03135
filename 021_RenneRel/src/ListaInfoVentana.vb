' Holds InfoVentana items in a COM-visible list. Each Shadows member forwards to the base List(Of
' InfoVentana), so COM callers get plain non-generic signatures. The GetAndRemove helpers pop
' items from either end, working like a queue or a stack. GetVisibles and GetEnabled build new
' filtered lists of the same type.
Option Explicit On
Option Infer Off
Option Strict On

<ComClass(ListaInfoVentana.ClassId, ListaInfoVentana.InterfaceId, ListaInfoVentana.EventsId)> _
Public Class ListaInfoVentana
    Inherits List(Of InfoVentana)

    ''' <summary>
    ''' These three GUIDs are passed to ComClass above and fix the COM identity of the class, its
    ''' interface and its events interface.
    ''' </summary>
    Public Const ClassId As String = "a315df06-61ee-4321-8a86-600ad5a4cc9a"
    Public Const InterfaceId As String = "01ea207f-54ae-417b-99e0-242f3a8bb723"
    Public Const EventsId As String = "7ba969fe-6a61-4b52-95d1-0ed89852288c"

    Public Shadows Function Add(ByVal value As InfoVentana) As Integer
        MyBase.Add(value)
        ' The item was just appended, so searching from the end finds it at Count - 1; adding to a
        ' list of three items returns 3.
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
    Public Shadows Function Contains(ByVal value As InfoVentana) As Boolean
        Return MyBase.Contains(value)
    End Function
    Public Shadows Function IndexOf(ByVal value As InfoVentana) As Integer
        Return MyBase.IndexOf(value)
    End Function
    Public Shadows Sub Insert(ByVal index As Integer, ByVal value As InfoVentana)
        MyBase.Insert(index, value)
    End Sub
    Default Public Shadows Property Item(ByVal index As Integer) As InfoVentana
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal value As InfoVentana)
            MyBase.Item(index) = value
        End Set
    End Property
    Public Shadows Sub Remove(ByVal value As InfoVentana)
        MyBase.Remove(value)
    End Sub
    Public Shadows Sub RemoveAt(ByVal index As Integer)
        MyBase.RemoveAt(index)
    End Sub
    Public Function FirstOrDefault() As InfoVentana
        Return MyBase.FirstOrDefault
    End Function
    Public Function LastOrDefault() As InfoVentana
        Return MyBase.LastOrDefault
    End Function
    Public Function GetAndRemoveFirst() As InfoVentana
        ' On an empty list this returns Nothing rather than letting RemoveAt throw.
        If MyBase.Count = 0 Then Return Nothing
        Dim res As InfoVentana = MyBase.Item(0)
        MyBase.RemoveAt(0)
        Return res
    End Function
    Public Function GetAndRemoveLast() As InfoVentana
        If MyBase.Count = 0 Then Return Nothing
        Dim index As Integer = MyBase.Count - 1
        Dim res As InfoVentana = MyBase.Item(index)
        MyBase.RemoveAt(index)
        Return res
    End Function
    Public Function GetVisibles() As ListaInfoVentana
        ' Keeps only items whose Visible is true, in list order; Convert has to return a
        ' ListaInfoVentana for this to compile under Option Strict.
        Return _
Me.Where(Function(x) x.Visible).ToList.Convert()
    End Function
    Public Function GetEnabled() As ListaInfoVentana
        Return _
Me.Where(Function(x) x.Enabled).ToList.Convert()
    End Function

End Class
