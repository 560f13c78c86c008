' A dialog for viewing, copying, editing and deleting configurations, and for managing the section
' groups of the selected panel. It works through shared state held outside the class:
' configuracionSeleccionada, panelSeleccionado, grupoSeccionesSeleccionado and
' seccionSeleccionada, and the lists configuraciones, paneles and gruposSecciones. preparaForm
' rebuilds the combos and both grids and sets the buttons. The loaded flag keeps the selection
' handlers from acting while that rebuild runs. Copiar and Editar enter an edit mode that keeps a
' clone in configuracionBack; Ok saves the changes, and Cancelar restores them from the clone.
Namespace SyriRa
Public Class configuracionesForm

    ''' <summary>
    ''' Column names handed to preparaSecciones and acomodaColumnas for the sections grid;
    ''' preparaForm empties this list before it rebuilds the grid.
    ''' </summary>
    Dim eliminarColumnas As New List(Of String)
    ''' <summary>
    ''' Column list for the groups grid, passed to preparaGruposSecciones and acomodaColumnas each
    ''' time that grid is rebuilt.
    ''' </summary>
    Dim eliminarColumnasGrupos As New List(Of String)
    Dim bSourceSecciones As New BindingSource
    Dim bSourceGrupos As New BindingSource
    ''' <summary>
    ''' False while preparaForm repopulates the combos, so the SelectedIndexChanged handlers fired
    ''' by that work exit at once.
    ''' </summary>
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Passed to seccionForm.preparaForm when a section is opened, so that form opens in edit mode
    ''' only while a copy or edit is in progress here.
    ''' </summary>
    Public editing As Boolean = False
    ''' <summary>
    ''' Clone taken when Copiar or Editar starts. Cancelar copies it back into
    ''' configuracionSeleccionada, and both Ok and Cancelar clear it.
    ''' </summary>
    Public configuracionBack As configuracion

    ''' <summary>
    ''' Sizes the form to two thirds of the working-area height and half its width; a 900×1600
    ''' working area gives a 600×800 form.
    ''' </summary>
    Sub cargaForm()
        Me.Height() = Screen.PrimaryScreen.WorkingArea.Height / 1.5
        Me.Width() = Screen.PrimaryScreen.WorkingArea.Width / 2
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Call preparaForm()
    End Sub

    ''' <summary>
    ''' Column layout runs here, after the grids are visible. A Tag of "GRUPOS" (any case) opens the
    ''' groups tab; any other Tag opens the first tab.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        Call acomodaColumnas(DataSecciones, eliminarColumnas, -1, Nothing)
        Call acomodaColumnas(DataGruposSecciones, eliminarColumnasGrupos, -1, Nothing)


        Select Case CStr(Me.Tag).ToUpper
            Case "GRUPOS"
                TabOpciones.SelectedTab = TabPageGrupos
            Case Else
                TabOpciones.SelectedIndex = 0
        End Select

        loaded = True
    End Sub

    Sub preparaForm()
        ' Both flags are reset, so a rebuild also leaves edit mode.
        loaded = False
        editing = False
        TextFiltro.Text = ""

        eliminarColumnas.Clear()

        ' Any pending cell edit is discarded before the grid is detached, and the binding source's
        ' filter and sort are cleared so no old filter carries over.
        DataSecciones.CancelEdit()
        DataSecciones.AutoGenerateColumns = False
        DataSecciones.DataSource = Nothing
        DataSecciones.Columns.Clear()
        bSourceSecciones.Filter = ""
        bSourceSecciones.Sort = ""
        bSourceSecciones.DataSource = Nothing
        bSourceSecciones.Clear()

        With ComboPanel
            Dim panelAnterior As Object = .SelectedItem
            .Items.Clear()
            .DisplayMember = "toString"
            Dim tmpP As panel


            For Each tmpP In paneles
                .Items.Add(tmpP)
            Next

            ' The panel shown before is kept; the first time the first one is taken. This requires
            ' at least one panel. With an empty paneles list, setting index 0 throws.
            If panelAnterior Is Nothing Then .SelectedIndex = 0 Else .SelectedItem = panelAnterior

        End With

        ' DropDownList is restored here because Copiar and Editar switch the combo to DropDown to
        ' allow typing a name.
        With ComboConfig
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .DisplayMember = "toString"
            Dim tmpP As configuracion

            For Each tmpP In configuraciones
                .Items.Add(tmpP)
            Next

            ' On the first pass the first configuration becomes the shared selection; later passes
            ' reselect the stored one. Index 0 needs a non-empty configuraciones list.
            If configuracionSeleccionada Is Nothing Then
                .SelectedIndex = 0
                configuracionSeleccionada = .SelectedItem
            Else
                .SelectedItem = configuracionSeleccionada
            End If

        End With

        ' Read-only configurations can't be deleted or edited, but Copiar stays enabled so they
        ' can still be used as a template.
        If configuracionSeleccionada.soloLectura Then
            Baja.Enabled = False
            Editar.Enabled = False
        Else
            Baja.Enabled = True
            Editar.Enabled = True
        End If

        Copiar.Enabled = True
        Imprimir.Enabled = True

        ' Ok and Cancelar are only active in edit mode.
        Ok.Enabled = False
        Cancelar.Enabled = False


        preparaSecciones(DataSecciones, eliminarColumnas, bSourceSecciones, ComboPanel.SelectedItem, False, False)
        Call preparaDataGrupos()


        loaded = True
    End Sub


    ''' <summary>
    ''' Also runs on Validated. It reloads the groups of the newly chosen panel, clears the text
    ''' filter and rebuilds both grids.
    ''' </summary>
    Private Sub ComboPanel_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboPanel.SelectedIndexChanged, ComboPanel.Validated
        If Not loaded Then Exit Sub
        TextFiltro.Text = ""
        Call readGruposSecciones(ComboPanel.SelectedItem)

        Call preparaSecciones(DataSecciones, eliminarColumnas, bSourceSecciones, ComboPanel.SelectedItem, False, False)
        Call preparaDataGrupos()

        ' Column layout is skipped when no panel is selected.
        If ComboPanel.SelectedItem Is Nothing Then Exit Sub
        Call acomodaColumnas(DataSecciones, eliminarColumnas, -1, Nothing)
        Call acomodaColumnas(DataGruposSecciones, eliminarColumnasGrupos, -1, Nothing)

    End Sub

    ''' <summary>
    ''' Enter filters sections by exact id or by partial description. For "12" the filter is
    ''' "id_seccion=12 OR descripcion LIKE '%12%'". For "puerta", Val gives 0. Single quotes are
    ''' doubled so the expression stays valid.
    ''' </summary>
    Private Sub TextFiltro_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextFiltro.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                e.Handled = True
                bSourceSecciones.Filter = "id_seccion=" & Val(TextFiltro.Text) & " OR descripcion LIKE '%" & TextFiltro.Text.Replace("'", "''") & "%'"

        End Select

    End Sub

    ''' <summary>
    ''' Looks up the section of the current row in the selected panel's secciones and opens
    ''' seccionForm for it. The dialog result is not used.
    ''' </summary>
    Private Sub DataSecciones_DoubleClick(sender As Object, e As System.EventArgs) Handles DataSecciones.DoubleClick
        If DataSecciones.SelectedRows.Count < 1 Then Exit Sub

        If configuracionSeleccionada Is Nothing Then
            MsgBox("Seleccione una configuración de la lista.", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If


        With seccionForm
            panelSeleccionado = CType(ComboPanel.SelectedItem, panel)
            If panelSeleccionado Is Nothing Then Exit Sub

            seccionSeleccionada = seccion.findSeccionById(panelSeleccionado.secciones, DataSecciones.SelectedRows(0).DataBoundItem("id_seccion"))
            .usaConfiguracionAbonado = False
            .preparaForm(editing)
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
            End If
        End With


    End Sub

    ''' <summary>
    ''' Enter reuses the double-click handler, which ignores its sender and event arguments.
    ''' </summary>
    Private Sub DataSecciones_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataSecciones.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                DataSecciones_DoubleClick(Nothing, Nothing)
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Acts only when Copiar is enabled, that is, outside edit mode, where the combo holds the list
    ''' rather than a typed name. With no item selected, it falls back to the configuration of
    ''' abonadoSeleccionado, or to the first item if there is none.
    ''' </summary>
    Private Sub ComboConfig_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboConfig.SelectedIndexChanged, ComboConfig.Validated
        If Not loaded Then Exit Sub

        If Copiar.Enabled Then
            If ComboConfig.SelectedItem Is Nothing Then
                If abonadoSeleccionado Is Nothing Then
                    ComboConfig.SelectedIndex = 0
                Else
                    configuracionSeleccionada = configuracion.findConfiguracionById(configuraciones, abonadoSeleccionado.id_configuracion)
                    ComboConfig.SelectedItem = configuracionSeleccionada
                End If
            Else
                configuracionSeleccionada = CType(ComboConfig.SelectedItem, configuracion)
            End If

            If configuracionSeleccionada.soloLectura Then
                Baja.Enabled = False
                Editar.Enabled = False
            Else
                Baja.Enabled = True
                Editar.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a copy. The current configuration is backed up, its id is set to -1, and the name
    ''' combo is emptied so a new name can be typed before Ok saves it.
    ''' </summary>
    Private Sub Copiar_Click(sender As Object, e As System.EventArgs) Handles Copiar.Click
        configuracionBack = configuracionSeleccionada.clone()
        configuracionSeleccionada.id = -1

        Copiar.Enabled = False
        Imprimir.Enabled = False
        Baja.Enabled = False
        Editar.Enabled = False
        Ok.Enabled = True
        Cancelar.Enabled = True
        ComboConfig.DropDownStyle = ComboBoxStyle.DropDown
        ComboConfig.Items.Clear()
        ComboConfig.Text = ""

        editing = True
    End Sub


    ''' <summary>
    ''' copyTo restores the backed-up values, including the original id after a Copiar, before the
    ''' backup is dropped.
    ''' </summary>
    Private Sub Cancelar_Click(sender As Object, e As System.EventArgs) Handles Cancelar.Click
        configuracionBack.copyTo(configuracionSeleccionada)
        configuracionBack = Nothing

        Ok.Enabled = False
        Cancelar.Enabled = False
        Copiar.Enabled = True
        Imprimir.Enabled = True

        If configuracionSeleccionada IsNot Nothing Then
            If configuracionSeleccionada.soloLectura Then
                Baja.Enabled = False
                Editar.Enabled = False
            Else
                Baja.Enabled = True
                Editar.Enabled = True
            End If
        Else
            Baja.Enabled = False
            Editar.Enabled = False
        End If

        ' The rebuild also resets the buttons and both flags; only the sections grid gets its
        ' columns arranged here.
        preparaForm()
        acomodaColumnas(DataSecciones, eliminarColumnas, -1, Nothing)
        editing = False

    End Sub

    ''' <summary>
    ''' Setting DialogResult to None keeps the form open when the name is blank.
    ''' </summary>
    Private Sub Ok_Click(sender As Object, e As System.EventArgs) Handles Ok.Click

        If ComboConfig.Text.Trim = "" Then
            MsgBox("Debe ingresar un nombre para la configuración.", MsgBoxStyle.Information, "Atención")
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If

        ' The typed name becomes the description, and the id returned by saveConfiguracion is kept
        ' so the configuration can be reselected after the list is reloaded.
        configuracionSeleccionada.descripcion = ComboConfig.Text.Trim()
        Dim idReturn As Integer = saveConfiguracion(configuracionSeleccionada)
        configuracionBack = Nothing


        Ok.Enabled = False
        Cancelar.Enabled = False
        Copiar.Enabled = True
        Imprimir.Enabled = True

        If configuracionSeleccionada IsNot Nothing Then
            If configuracionSeleccionada.soloLectura Then
                Baja.Enabled = False
                Editar.Enabled = False
            Else
                Baja.Enabled = True
                Editar.Enabled = True
            End If
        Else
            Baja.Enabled = False
            Editar.Enabled = False
        End If

        ' After reloading, the selection is looked up by the saved id. After a copy, this selects
        ' the new record rather than its source.
        readConfiguraciones()
        configuracionSeleccionada = configuracion.findConfiguracionById(configuraciones, idReturn)
        preparaForm()
        acomodaColumnas(DataSecciones, eliminarColumnas, -1, Nothing)
        editing = False
    End Sub

    ''' <summary>
    ''' After the delete, the selection is cleared, so preparaForm falls back to the first
    ''' configuration in the reloaded list.
    ''' </summary>
    Private Sub Baja_Click(sender As Object, e As System.EventArgs) Handles Baja.Click

        If MsgBox("Seguro que desea eliminar la configuración seleccionada?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atención") = MsgBoxResult.No Then
            Exit Sub
        End If

        deleteConfiguracion(configuracionSeleccionada)
        readConfiguraciones()
        configuracionSeleccionada = Nothing
        Baja.Enabled = False
        Editar.Enabled = False
        preparaForm()
        acomodaColumnas(DataSecciones, eliminarColumnas, -1, Nothing)

    End Sub

    ''' <summary>
    ''' Like Copiar, except that the id is kept and the current name is placed in the combo for
    ''' renaming.
    ''' </summary>
    Private Sub Editar_Click(sender As Object, e As System.EventArgs) Handles Editar.Click
        configuracionBack = configuracionSeleccionada.clone()

        Copiar.Enabled = False
        Imprimir.Enabled = False
        Baja.Enabled = False
        Editar.Enabled = False
        Ok.Enabled = True
        Cancelar.Enabled = True
        ComboConfig.DropDownStyle = ComboBoxStyle.DropDown
        ComboConfig.Items.Clear()
        ComboConfig.Text = configuracionSeleccionada.descripcion

        editing = True

    End Sub

    ''' <summary>
    ''' Builds the print lines for the current configuration and panel and prints them under the
    ''' title "Abonado".
    ''' </summary>
    Private Sub Imprimir_Click(sender As Object, e As System.EventArgs) Handles Imprimir.Click
        Dim prints As New List(Of printerString)

        prints.AddRange(imprimirConfiguracion(configuracionSeleccionada, ComboPanel.SelectedItem))

        imprimirTexto(prints.ToArray, "Abonado")
    End Sub

    ''' <summary>
    ''' Rebuilds the grid of the tab that was just selected. The sections tab uses a fresh local
    ''' column list, and the groups layout is called with 0 instead of -1.
    ''' </summary>
    Private Sub TabOpciones_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabOpciones.SelectedIndexChanged
        Dim eliminarCols As New List(Of String)


        If TabOpciones.SelectedTab Is TabPageGrupos Then
            Call preparaDataGrupos()
            Call acomodaColumnas(DataGruposSecciones, eliminarColumnasGrupos, 0, Nothing)
        End If
        If TabOpciones.SelectedTab Is TabPageConfig Then
            preparaSecciones(DataSecciones, eliminarCols, bSourceSecciones, ComboPanel.SelectedItem, False, False)
            Call acomodaColumnas(DataSecciones, eliminarCols, -1, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Reloads the groups of the selected panel from gruposSecciones before binding them, so the
    ''' grid reflects the latest stored groups.
    ''' </summary>
    Private Sub preparaDataGrupos()
        Call readGruposSecciones(ComboPanel.SelectedItem)
        Call preparaGruposSecciones(DataGruposSecciones, eliminarColumnasGrupos, bSourceGrupos, ComboPanel.SelectedItem, False)

    End Sub

    ''' <summary>
    ''' The group buttons are enabled only while a row is selected, which the edit and delete
    ''' handlers rely on.
    ''' </summary>
    Private Sub DataGruposSecciones_SelectionChanged(sender As Object, e As System.EventArgs) Handles DataGruposSecciones.SelectionChanged
        If DataGruposSecciones.SelectedRows.Count > 0 Then
            GrupoEliminar.Enabled = True
            GrupoEditar.Enabled = True
        Else
            GrupoEliminar.Enabled = False
            GrupoEditar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Opens seccionesForm read-only for the group in the current row; nothing happens if that
    ''' group's id is not found.
    ''' </summary>
    Private Sub DataGruposSecciones_DoubleClick(sender As Object, e As System.EventArgs) Handles DataGruposSecciones.DoubleClick
        If DataGruposSecciones.SelectedRows.Count < 1 Then Exit Sub

        With seccionesForm
            panelSeleccionado = CType(ComboPanel.SelectedItem, panel)

            If panelSeleccionado Is Nothing Then Exit Sub

            grupoSeccionesSeleccionado = grupoSecciones.findGrupoSeccionesById(gruposSecciones, DataGruposSecciones.SelectedRows(0).DataBoundItem("id"))
            If grupoSeccionesSeleccionado Is Nothing Then Exit Sub

            .preparaForm(False)
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
            End If
        End With

    End Sub

    Private Sub DataGruposSecciones_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGruposSecciones.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                DataGruposSecciones_DoubleClick(Nothing, Nothing)
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The groups are reloaded before the lookup, so the row's id is matched against the current
    ''' list before the group is deleted.
    ''' </summary>
    Private Sub GrupoEliminar_Click(sender As Object, e As System.EventArgs) Handles GrupoEliminar.Click

        If MsgBox("Seguro que desea eliminar el grupo seleccionado?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atención") = MsgBoxResult.No Then
            Exit Sub
        End If
        Call readGruposSecciones(ComboPanel.SelectedItem)

        Dim tmpG As grupoSecciones = grupoSecciones.findGrupoSeccionesById(gruposSecciones, DataGruposSecciones.SelectedRows(0).DataBoundItem("id"))
        Call deleteGrupoSecciones(tmpG)

        GrupoEliminar.Enabled = False
        GrupoEditar.Enabled = False

        preparaForm()
        acomodaColumnas(DataGruposSecciones, eliminarColumnasGrupos, -1, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the group for editing and saves it only when the dialog returns OK. The whole form is
    ''' then rebuilt so the grid shows the change.
    ''' </summary>
    Private Sub GrupoEditar_Click(sender As Object, e As System.EventArgs) Handles GrupoEditar.Click

        If DataGruposSecciones.SelectedRows.Count < 1 Then
            GrupoEditar.Enabled = False
            Exit Sub
        End If

        With seccionesForm
            panelSeleccionado = CType(ComboPanel.SelectedItem, panel)
            If panelSeleccionado Is Nothing Then Exit Sub

            grupoSeccionesSeleccionado = grupoSecciones.findGrupoSeccionesById(gruposSecciones, DataGruposSecciones.SelectedRows(0).DataBoundItem("id"))
            If grupoSeccionesSeleccionado Is Nothing Then Exit Sub

            .preparaForm(True)
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Call saveGrupoSecciones(grupoSeccionesSeleccionado)

                preparaForm()
                acomodaColumnas(DataGruposSecciones, eliminarColumnasGrupos, -1, Nothing)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Creates an empty group tied to the selected panel's id. It is saved only if seccionesForm
    ''' returns OK; otherwise it is dropped.
    ''' </summary>
    Private Sub GrupoNuevo_Click(sender As Object, e As System.EventArgs) Handles GrupoNuevo.Click

        With seccionesForm
            panelSeleccionado = CType(ComboPanel.SelectedItem, panel)
            If panelSeleccionado Is Nothing Then Exit Sub

            grupoSeccionesSeleccionado = New grupoSecciones
            grupoSeccionesSeleccionado.id_panel = CType(ComboPanel.SelectedItem, panel).id
            .preparaForm(True)
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Call saveGrupoSecciones(grupoSeccionesSeleccionado)

                preparaForm()
                acomodaColumnas(DataGruposSecciones, eliminarColumnasGrupos, -1, Nothing)
            End If
        End With

    End Sub
End Class
End Namespace
