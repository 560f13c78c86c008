Namespace SyriRa
Public Class usersForm
    ''' <summary>
    ''' Holds the user being edited. Editar sets it to the selected combo item, and Alta clears it
    ''' to Nothing. Ok_Click uses this to decide whether to update that same object or build a new
    ''' user.
    ''' </summary>
    Dim usuarioEditado As usuario = Nothing

    Public Sub cargaForm()
    End Sub

    Protected Overloads Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Opens the form showing the logged-in user, with the controls that user's level allows.
        preparaForm(currentUser.nombre)
    End Sub

    ''' <summary>
    ''' Reloads the combo from the usuarios collection and returns to browse mode with the edit
    ''' fields and Ok/Cancelar locked. Buttons follow currentUser.nivel: level 1 gets every action,
    ''' levels 2 and 3 only Editar with the combo fixed, and any other level gets nothing.
    ''' </summary>
    Public Sub preparaForm(ByVal user As String)
        ComboUsuario.Items.Clear()
        ComboUsuario.DisplayMember = "nombre"
        For Each usr As usuario In usuarios
            ComboUsuario.Items.Add(usr)
        Next
        ComboUsuario.Text = user
        Ok.Enabled = False
        Cancelar.Enabled = False
        TextPass.Enabled = False
        TextID.Enabled = False
        ComboNivel.Enabled = False
        Select Case currentUser.nivel
            Case 1
                Alta.Enabled = True
                Baja.Enabled = True
                Editar.Enabled = True
                ComboUsuario.Enabled = True
            Case 2
                Alta.Enabled = False
                Baja.Enabled = False
                Editar.Enabled = True
                ComboUsuario.Enabled = False
            Case 3
                Alta.Enabled = False
                Baja.Enabled = False
                Editar.Enabled = True
                ComboUsuario.Enabled = False
            Case Else
                Alta.Enabled = False
                Baja.Enabled = False
                Editar.Enabled = False
                ComboUsuario.Enabled = False
        End Select
        If ComboUsuario.Enabled Then
            ' Highlights the whole name so typing replaces it.
            ComboUsuario.Select(0, ComboUsuario.Text.Length)
        End If
        ' Called directly so the password, ID and level fields match the selection right after the
        ' rebuild.
        ComboUsuario_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub ComboUsuario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboUsuario.KeyDown
        ' Enter refreshes the fields only in browse mode. While Ok is enabled, the typed text is a
        ' name being entered.
        If Not (Ok.Enabled) Then
            If e.KeyCode = Keys.Enter Then
                ComboUsuario_SelectedIndexChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub ComboUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboUsuario.Validated, ComboUsuario.SelectedIndexChanged
        ' In Alta/Editar mode the combo holds typed text, so validation or selection events must
        ' not overwrite the fields being edited.
        If Not (Ok.Enabled) Then
            Dim usr As usuario
            If Not (ComboUsuario.SelectedItem Is Nothing) Then
                usr = ComboUsuario.SelectedItem
                TextPass.Text = usr.password
                TextID.Text = usr.id_usuario
                ' Level n maps to list index n-1, so nivel 3 selects index 2. A level past the end
                ' of the list leaves the previous selection unchanged.
                If usr.nivel - 1 < ComboNivel.Items.Count Then
                    ComboNivel.SelectedIndex = usr.nivel - 1
                End If
            Else
                TextPass.Text = ""
                TextID.Text = ""
                ComboNivel.SelectedIndex = -1
            End If
        End If
    End Sub

    Private Sub Alta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alta.Click
        usuarioEditado = Nothing
        Alta.Enabled = False
        Baja.Enabled = False
        Editar.Enabled = False
        Ok.Enabled = True
        Cancelar.Enabled = True
        ' Emptying the items turns the combo into a free text box for the new user's name.
        ComboUsuario.Items.Clear()
        ComboUsuario.Text = ""
        TextPass.Text = ""
        TextID.Text = 0
        ComboNivel.SelectedIndex = -1
        TextPass.Enabled = True
        ComboNivel.Enabled = True
    End Sub

    Private Sub Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancelar.Click
        ' Discards anything typed by rebuilding the form around the logged-in user.
        preparaForm(currentUser.nombre)
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click
        If usuarioEditado Is Nothing Then
            Dim usr As New usuario
            ' A new user is handed to saveUser with id -1 rather than a real ID.
            usr.id_usuario = -1
            usr.nombre = ComboUsuario.Text
            usr.password = TextPass.Text
            ' Val reads the leading number of the level text, for example "2" gives 2. Text with
            ' no leading digits gives 0.
            usr.nivel = Val(ComboNivel.Text)
            saveUser(usr)
        Else
            usuarioEditado.nivel = Val(ComboNivel.Text)
            usuarioEditado.password = TextPass.Text
            usuarioEditado.nombre = ComboUsuario.Text
            saveUser(usuarioEditado)
        End If
        ' The list is re-read after saving, then the form reopens on the name just entered. That
        ' name is read before preparaForm rebuilds the combo.
        readUsers()
        preparaForm(ComboUsuario.Text)
    End Sub

    Private Sub Baja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Baja.Click
        If ComboUsuario.SelectedItem Is Nothing Then Exit Sub
        ' Refuses to delete the account currently logged in.
        If currentUser.id_usuario = CType(ComboUsuario.SelectedItem, usuario).id_usuario Then
            MsgBox("No se puede eliminar el usuario que esta logueado en el sistema actualmente!" + vbCrLf + _
                "Si desea eliminar al usuario '" + currentUser.nombre + "', cierre el programa " + _
                "y vuelva a ingresar utilizando otra cuenta de usuario (con los permisos necesarios " + _
                "para eliminar usuarios).", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
        If MsgBox("Seguro que desea eliminar el usuario seleccionado?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atención") = MsgBoxResult.Yes Then
            With ComboUsuario
                deleteUser(.SelectedItem)
            End With
            readUsers()
            preparaForm(currentUser.nombre)
        End If
    End Sub

    Private Sub Editar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Editar.Click
        If ComboUsuario.SelectedItem Is Nothing Then Exit Sub
        usuarioEditado = ComboUsuario.SelectedItem
        ' Users editing their own account cannot change their own level.
        If currentUser.id_usuario = CType(ComboUsuario.SelectedItem, usuario).id_usuario Then
            ComboNivel.Enabled = False
        Else
            ComboNivel.Enabled = True
        End If
        TextPass.Enabled = True
        ' The items are cleared so the name can be retyped. The object reference is still kept in
        ' usuarioEditado.
        ComboUsuario.Items.Clear()
        ComboUsuario.Text = usuarioEditado.nombre
        Alta.Enabled = False
        Baja.Enabled = False
        Editar.Enabled = False
        Ok.Enabled = True
        Cancelar.Enabled = True
    End Sub
End Class
End Namespace
