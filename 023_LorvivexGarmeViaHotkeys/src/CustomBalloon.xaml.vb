Imports System.Windows.Controls
Public Class CustomBalloon
    Inherits UserControl

    Public Sub New(ByVal EnumHotKeyType As EnumHotKeyType)
        ' This call is required by the MDI/SDI Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        NumeroDocumento.Text = String.Empty
        ' Exactly one icon stays visible: the clipboard one for clipboard reads, the control
        ' one for every other hotkey type.
        If EnumHotKeyType = EnumHotKeyType.GetFromClipboard Then
            Control.Visibility = Windows.Visibility.Collapsed
        Else
            ClipBoard.Visibility = Windows.Visibility.Collapsed
        End If
    End Sub

    ''' <summary>
    ''' The text stays empty until this is called.
    ''' </summary>
    Public Sub SetNumeroDocumento(ByVal TextoNumeroDocumento As String)
        Me.NumeroDocumento.Text = TextoNumeroDocumento
    End Sub
End Class
