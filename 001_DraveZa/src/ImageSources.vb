Namespace Images
    ''' <summary>
    ''' The icons of the file list's view switches, drawn as plain figures: rows (grid), four
    ''' squares (icons), tiles (detailed icons) and a large square with lines (image detail).
    ''' </summary>
    Public Class ImageSources
        Public Shared ReadOnly Property GridViewImage As ImageSource = Icono("M0,1 H16 V3 H0 Z M0,7 H16 V9 H0 Z M0,13 H16 V15 H0 Z")
        Public Shared ReadOnly Property IconViewImage As ImageSource = Icono("M0,0 H7 V7 H0 Z M9,0 H16 V7 H9 Z M0,9 H7 V16 H0 Z M9,9 H16 V16 H9 Z")
        Public Shared ReadOnly Property ListViewImage As ImageSource = Icono("M0,0 H5 V5 H0 Z M7,1 H16 V4 H7 Z M0,11 H5 V16 H0 Z M7,12 H16 V15 H7 Z")
        Public Shared ReadOnly Property DetailViewImage As ImageSource = Icono("M0,0 H10 V10 H0 Z M12,1 H16 V3 H12 Z M12,5 H16 V7 H12 Z M0,13 H16 V15 H0 Z")

        Private Shared Function Icono(ByVal figura As String) As ImageSource
            Dim imagen As New DrawingImage(New GeometryDrawing(Brushes.DimGray, Nothing, Geometry.Parse(figura)))
            imagen.Freeze()
            Return imagen
        End Function
    End Class
End Namespace
