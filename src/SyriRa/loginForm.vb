Namespace SyriRa
Public Class loginForm

    Private Sub Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aceptar.Click
        ' Searches the usuarios list by the typed name; a result of Nothing means no such user.
        Dim ausuario As usuario = usuario.findUserByName(usuarios, Me.TextUsuario.Text)

        If Not ausuario Is Nothing Then
            If ausuario.password = Me.TextPass.Text Then
                currentUser = ausuario
                lastUser = Me.TextUsuario.Text
                ' Only level 1 grants superuser and enables the log and configuration entries on
                ' mainForm; any other level disables them, which also clears rights left over from
                ' an earlier login.
                If currentUser.nivel = 1 Then
                    superuser = True
                    mainForm.ToolStripLog.Enabled = True
                    mainForm.MenuLog.Enabled = True
                    mainForm.ToolStripConfig.Enabled = True
                    mainForm.MenuConfiguraciones.Enabled = True
                Else
                    superuser = False
                    mainForm.ToolStripLog.Enabled = False
                    mainForm.MenuLog.Enabled = False
                    mainForm.ToolStripConfig.Enabled = False
                    mainForm.MenuConfiguraciones.Enabled = False
                End If
                ' DialogResult becomes OK only here, after a successful match; both failure
                ' branches leave it unchanged.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' Same message as for an unknown user, so the text does not reveal which field was
                ' wrong.
                MsgBox("Nombre de usuario o contraseña incorrecto", MsgBoxStyle.Information, "Error de login")
            End If
        Else
            MsgBox("Nombre de usuario o contraseña incorrecto", MsgBoxStyle.Information, "Error de login")
        End If
    End Sub
End Class
End Namespace
