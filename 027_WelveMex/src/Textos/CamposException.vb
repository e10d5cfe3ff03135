Namespace Textos
    ''' <summary>
    ''' Thrown by ClsCamposTextos while a field file is read or renumbered; ClsCampos then writes the
    ''' file's defaults from InisCamposResource and reads it again.
    ''' </summary>
    Friend Class CamposException
        Inherits SystemException

        Public Sub New(ByVal strMensaje As String)
            MyBase.New(strMensaje)
        End Sub
    End Class
End Namespace
