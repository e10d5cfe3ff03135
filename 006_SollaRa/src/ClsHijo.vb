''' <summary>
''' Base of the folder classes that hang from the root: keeps the root and reaches its INI files
''' through it, as the other sub-objects do.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ClsHijo

    Private _Parent As ClsEnlaceLorvivex = Nothing

    Public Sub New(ByVal parent As ClsEnlaceLorvivex)
        _Parent = parent
    End Sub

    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _Parent.InisLorvivex
        End Get
    End Property

End Class
