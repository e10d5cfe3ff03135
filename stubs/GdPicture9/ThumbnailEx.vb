' Stand-in for GdPicture.NET 9's ThumbnailEx (not to be had), the members 002 calls: the thumbnail
' control is not rebuilt. It is a WinForms control that draws nothing; it keeps one item a page of the
' viewer it was loaded from, with its text and selection. A move (by the mouse on Windows) is MoveItem:
' the item goes to its new place and ItemMoved is raised.
Imports System.Windows.Forms

Public Class ThumbnailEx
    Inherits UserControl

    Public Event ItemMoved(ByVal SrcIdx As Integer, ByVal DstIdx As Integer)

    Private ReadOnly Textos As New List(Of String)
    Private ReadOnly Seleccion As New List(Of Boolean)

    Public Property AllowMoveItems As Boolean
    Public Property ThumbnailSize As New Size(100, 100)

    Public ReadOnly Property ItemCount As Integer
        Get
            Return Textos.Count
        End Get
    End Property

    ''' <summary>One item a page of the viewer's document, named by its number.</summary>
    Public Sub LoadFromGdViewer(ByVal Viewer As GdViewer)
        ClearAllItems()
        For i = 1 To Viewer.PageCount
            Textos.Add(i.ToString())
            Seleccion.Add(False)
        Next
        OnLoad(EventArgs.Empty)
    End Sub

    Public Sub ClearAllItems()
        Textos.Clear()
        Seleccion.Clear()
    End Sub

    Public Function GetItemText(ByVal Index As Integer) As String
        Return Textos(Index)
    End Function

    Public Sub SetItemText(ByVal Index As Integer, ByVal Text As String)
        Textos(Index) = Text
    End Sub

    Public Function GetItemSelectState(ByVal Index As Integer) As Boolean
        Return Seleccion(Index)
    End Function

    Public Sub SetItemSelectState(ByVal Index As Integer, ByVal Selected As Boolean)
        Seleccion(Index) = Selected
    End Sub

    Public Sub RedrawItem(ByVal Index As Integer)
        Invalidate()
    End Sub

    Public Sub MoveItem(ByVal SrcIdx As Integer, ByVal DstIdx As Integer)
        If Not AllowMoveItems Then Return
        Dim texto = Textos(SrcIdx), seleccionado = Seleccion(SrcIdx)
        Textos.RemoveAt(SrcIdx) : Seleccion.RemoveAt(SrcIdx)
        Textos.Insert(DstIdx, texto) : Seleccion.Insert(DstIdx, seleccionado)
        RaiseEvent ItemMoved(SrcIdx, DstIdx)
    End Sub

End Class
