Imports System.Windows
Imports System.Windows.Controls

Namespace Global.GarmeViaReader.Controls
    ''' <summary>
    ''' The file list's toolbar button: a radio button whose content is its icon; HideImage and the
    ''' image list are kept as the view sets them.
    ''' </summary>
    Public Class ImageButton
        Inherits RadioButton

        Public Shared ReadOnly CmsImageListProperty As DependencyProperty = DependencyProperty.Register("CmsImageList", GetType(Object), GetType(ImageButton))

        Public Property HideImage As Boolean

        Public Property CmsImageList As Object
            Get
                Return GetValue(CmsImageListProperty)
            End Get
            Set(value As Object)
                SetValue(CmsImageListProperty, value)
            End Set
        End Property
    End Class
End Namespace
