Imports System.Windows.Controls
Public Class CustomBalloonDocNotFound
    Inherits UserControl

    ''' <summary>
    ''' This overload leaves the message text unset and shows only the number.
    ''' </summary>
    Public Sub New(ByVal NumeroDeDocumento As String)
        ' This call is required by the MDI/SDI Designer.
        InitializeComponent()
        NumeroDocumento.Text = NumeroDeDocumento
    End Sub

    ''' <summary>
    ''' This overload also sets the explanatory message shown above the number.
    ''' </summary>
    Public Sub New(ByVal NumeroDeDocumento As String, ByVal TExto As String)
        ' This call is required by the MDI/SDI Designer.
        InitializeComponent()
        NumeroDocumento.Text = NumeroDeDocumento
        TextoMensaje.Text = TExto
    End Sub

End Class
