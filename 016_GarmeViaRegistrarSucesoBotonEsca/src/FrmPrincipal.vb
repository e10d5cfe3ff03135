' Registers an executable from the application folder with the Windows Still Image service, so
' that a scanner button event can launch it. The accept button calls
' AsociarSucesoGarmeViaDigitalizarPreview, which writes two LocalMachine keys and reports failure
' through a ByRef message. The click handler then either shows that message and closes, or shows a
' restart notice and hides both buttons.
Imports System.IO
Imports Microsoft.Win32

Public Class FrmPrincipal
    ''' <summary>
    ''' Returns True only after both keys are written. Every failure, including a thrown exception
    ''' such as denied access to LocalMachine, returns False with the same message.
    ''' </summary>
    Public Function AsociarSucesoGarmeViaDigitalizarPreview(Optional ByRef strMensajeError As String = "") As Boolean
        Try
            BtnAceptar.Enabled = False
            BtnCancelar.Enabled = False
            Me.Cursor = Cursors.WaitCursor


            'añadimos el suceso del scaneo
            Dim strPathfile As String = Path.Combine(My.Application.Info.DirectoryPath, "DigitalizacionGarmeViaPreview.exe")

            ' CreateSubKey opens the key if it already exists, so running this again overwrites
            ' the same named value instead of adding another.
            Using registroAplicacionies As RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\StillImage\Registered Applications")
                If Not registroAplicacionies Is Nothing Then
                    registroAplicacionies.SetValue("GarmeVia Digitalizar Preview", strPathfile, RegistryValueKind.String)
                Else
                    strMensajeError = "No se ha podido escribir en el registro"
                    Return False
                End If
            End Using

            ' The event subkey is named by a fixed GUID, and its Cmdline value points at the same
            ' executable registered above.
            Using registroSuceso As RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Control\StillImage\Events\STIProxyEvent\{5104557A-9B86-4126-A4A8-70869940DA0C}")
                If Not registroSuceso Is Nothing Then
                    registroSuceso.SetValue("Desc", "GarmeVia Digitalizar Preview", RegistryValueKind.String)
                Else
                    strMensajeError = "No se ha podido escribir en el registro"
                    Return False
                End If
                registroSuceso.SetValue("Name", "GarmeVia Digitalizar Preview", RegistryValueKind.String)
                registroSuceso.SetValue("Icon", "sti.dll, 0", RegistryValueKind.String)
                registroSuceso.SetValue("Cmdline", strPathfile, RegistryValueKind.String)
                Return True
            End Using
        Catch ex As Exception
            strMensajeError = "No se ha podido escribir en el registro"
            Return False
        Finally
            BtnAceptar.Enabled = True
            BtnCancelar.Enabled = True
            Me.Cursor = Cursors.Arrow
        End Try
    End Function

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim strMensajeResultado As String = String.Empty
        If Not AsociarSucesoGarmeViaDigitalizarPreview(strMensajeResultado) Then
            MsgBox(strMensajeResultado)
            Me.Close()
        Else
            lbTexto.Text = "Sucesos añadidos con éxito, debe reiniciar la máquina para poder asociar el suceso al botón del escáner."
            ' This runs after Finally has re-enabled both buttons, so hiding them leaves the user
            ' only the message.
            BtnAceptar.Visible = False
            BtnCancelar.Visible = False
        End If
    End Sub
End Class
