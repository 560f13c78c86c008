Imports System.Data.OleDb
Imports Serie
Imports serieUSB

Namespace SyriRa
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column names shared by preparaSecciones and acomodaColumnas for DataSecciones; the same list
    ''' is kept for the form's lifetime and handed to both each time the sections grid is rebuilt.
    ''' </summary>
    Private eliminarColumnasSecciones As New List(Of String)
    ''' <summary>
    ''' The same role as eliminarColumnasSecciones, for DataEventos, shared by preparaEventos and
    ''' acomodaColumnas in actualizaListaEventos.
    ''' </summary>
    Private eliminarColumnasEventos As New List(Of String)

#Region "Inicio y salida"
    ''' <summary>
    ''' The order matters: configuration first, then the databases, then every table read, then the
    ''' login, and only then the link controls. loaded is set last so that the handlers fired while
    ''' the combos are filled do not write back into the configuration.
    ''' </summary>
    Private Sub mainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Defaults are set first and config.ini is read over them.
        configModule.defaultConfig()
        readConfig(APP_CFG_PATH & "config.ini")

        ' If the databases cannot be opened, nothing is read and the form is not set up; the
        ' application is ended straight away.
        If Not initDBs() Then
            MsgBox("No se pueden abrir las bases de datos!", MsgBoxStyle.Critical, "Error")
            endApplication(False)
            Return
        End If

        readPanels()
        readSecciones()
        readSeccionItems()
        readSeccionValores()
        readEventos()
        readProvincias()
        readContactos()
        readConfiguraciones()
        readUsers()
        readAbonados(False)

        ' The login dialog is disposed when the block ends. Any result but OK ends the application
        ' before the main window is set up.
        Using login As New loginForm
            login.TextUsuario.Text = lastUser
            If login.ShowDialog(Me) <> DialogResult.OK Then
                endApplication(False)
                Return
            End If
        End Using
        LoginState.Text = currentUser.nombre

        bSourceSecciones = New BindingSource
        bSourceEventos = New BindingSource

        ' The combo holds display strings; ComboEnlace_SelectedIndexChanged turns the text back
        ' with tiposEnlaceFromString, so the two conversions must round-trip for every enum value.
        For Each tipo As tiposEnlace In [Enum].GetValues(GetType(tiposEnlace))
            ComboEnlace.Items.Add(tiposEnlaceToString(tipo))
        Next
        ' Setting the selection raises SelectedIndexChanged, but loaded is still False, so the
        ' configuration keeps its value.
        ComboEnlace.SelectedItem = tiposEnlaceToString(configModule.tipoEnlace)
        For Each modo As modosEnlace In [Enum].GetValues(GetType(modosEnlace))
            ComboModoEnlace.Items.Add(modosEnlaceToString(modo))
        Next
        ComboModoEnlace.SelectedItem = modosEnlaceToString(configModule.modoEnlace)
        ComboComm.Items.AddRange(buscaPuertos())
        ComboComm.SelectedItem = numeroCOMM
        ' NumericUpDown rejects a value outside its Minimum and Maximum with an exception, so the
        ' stored UDP port must lie in the control's range.
        NumericUDP.Value = puertoUDP

        loaded = True
    End Sub

    ''' <summary>
    ''' Only a close started by the user goes through endApplication, and a False result keeps the
    ''' window open. Other close reasons are not asked.
    ''' </summary>
    Private Sub mainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing AndAlso Not endApplication() Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The result of endApplication is not used here.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripMenuItem.Click
        endApplication()
    End Sub
#End Region

#Region "Usuarios, abonados, configuraciones y acerca de"
    Private Sub MenuUsuarios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuUsuarios.Click, ToolStripUsuarios.Click
        usersForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The dialog is loaded and prepared before it is shown. The main view is refreshed afterwards
    ''' whatever the dialog returns, since abonadoSeleccionado may have changed.
    ''' </summary>
    Private Sub MenuAbonados_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAbonados.Click, ToolStripAbonados.Click
        abonadosForm.cargaForm()
        abonadosForm.preparaForm()
        abonadosForm.ShowDialog()
        muestraAbonadoSeleccionado()
    End Sub

    Private Sub BuscarAbonado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BuscarAbonado.Click
        ' buscarForm is shared, so its Tag and caption are set on every use. The view is refreshed
        ' only when the search ends with OK.
        With buscarForm
            .Tag = "abonado"
            .Text = " Buscar abonado"
            If .ShowDialog() = DialogResult.OK Then muestraAbonadoSeleccionado()
        End With
    End Sub

    Private Sub MenuConfiguraciones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuConfiguraciones.Click, ToolStripConfig.Click
        configuracionesForm.cargaForm()
        ' Any Tag but "GRUPOS" opens on the configuration tab.
        configuracionesForm.Tag = ""
        configuracionesForm.ShowDialog()
    End Sub

    Private Sub MenuAcercaDe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAcercaDe.Click
        acercaDeForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows abonadoSeleccionado (or none) with its panel and configuration, loads its own section
    ''' values (its configuration's when it has none stored) and rebuilds the sections and events
    ''' grids for it.
    ''' </summary>
    Private Sub muestraAbonadoSeleccionado()
        ' Everything is cleared first, so a subscriber whose panel or configuration is not found
        ' shows empty fields rather than the previous subscriber's.
        panelSeleccionado = Nothing
        configuracionSeleccionada = Nothing
        TextAbonado.Text = ""
        TextPanel.Text = ""
        TextConfig.Text = ""
        TextTelefono.Text = ""

        If abonadoSeleccionado IsNot Nothing Then
            With abonadoSeleccionado
                panelSeleccionado = panel.findPanelById(paneles, .id_panel)
                configuracionSeleccionada = configuracion.findConfiguracionById(configuraciones, .id_configuracion)
                TextAbonado.Text = .nombreCompleto
                If panelSeleccionado IsNot Nothing Then TextPanel.Text = panelSeleccionado.ToString
                If configuracionSeleccionada IsNot Nothing Then TextConfig.Text = configuracionSeleccionada.descripcion
                TextTelefono.Text = .tel1

                ' Cleared before reading so that repeated selections do not pile up values. For
                ' example, with no stored rows the count stays 0 and the configuration's values
                ' are copied in instead.
                .secciones.configuracionValores.Clear()
                readAbonadoValores(abonadoSeleccionado)
                If .secciones.configuracionValores.Count = 0 AndAlso configuracionSeleccionada IsNot Nothing Then
                    configuracionSeleccionada.copyTo(.secciones)
                End If
            End With
        End If

        ' A grid built while its tab is hidden generates its columns again when shown (Mono): both
        ' tabs are marked "RD", and the one that is up is built at once.
        TabPageSecciones.Tag = "RD"
        TabPageEventos.Tag = "RD"
        TabPanel_SelectedIndexChanged(TabPanel, EventArgs.Empty)
    End Sub
#End Region

#Region "Enlace con la central"
    Private Sub ComboEnlace_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboEnlace.SelectedIndexChanged
        ' The loaded guard keeps the values filled in during mainForm_Load from being written
        ' back; afterwards each user choice updates the configuration at once.
        If loaded Then configModule.tipoEnlace = tiposEnlaceFromString(ComboEnlace.Text)
    End Sub

    Private Sub ComboModoEnlace_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboModoEnlace.SelectedIndexChanged
        If loaded Then configModule.modoEnlace = modosEnlaceFromString(ComboModoEnlace.Text)
    End Sub

    Private Sub ComboComm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboComm.SelectedIndexChanged
        ' The port is stored as the combo's text, the same form in which buscaPuertos lists it and
        ' PictureRefresh_Click reselects it.
        If loaded Then numeroCOMM = ComboComm.Text
    End Sub

    Private Sub NumericUDP_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUDP.ValueChanged
        If loaded Then puertoUDP = NumericUDP.Value
    End Sub

    Private Sub PictureRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureRefresh.Click
        ' The list is emptied before the ports are searched again, and the configured port is
        ' reselected by its text.
        ComboComm.Items.Clear()
        ComboComm.Items.AddRange(buscaPuertos())
        ComboComm.SelectedItem = numeroCOMM
    End Sub

    Private Sub BotonConectar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BotonConectar.Click
        ' The cast relies on the configuration's link enum and modem.tiposEnlace sharing the same
        ' numeric values.
        alternaEnlace(CType(configModule.tipoEnlace, modem.tiposEnlace))
    End Sub

    ''' <summary>
    ''' The keypad-interface link: the interface answers the "AT@L" probe and its lines are passed
    ''' on raw.
    ''' </summary>
    Private Sub BotonTeclado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BotonTeclado.Click
        alternaEnlace(modem.tiposEnlace.INTERFAZ_TECLADO)
    End Sub

    ''' <summary>
    ''' Connects to the selected subscriber's panel over the given link, or closes the link that is
    ''' up (the state change then calls desconectar).
    ''' </summary>
    Private Sub alternaEnlace(ByVal tipo As modem.tiposEnlace)
        If modemIns.estadoModem <> modem.estadosModem.DESCONECTADO Then
            cierraModem()
            Return
        End If
        If abonadoSeleccionado Is Nothing Then
            MsgBox("Debe seleccionar un abonado.", MsgBoxStyle.Information, "Atención")
            Return
        End If
        ' The link type and access code must be set on modemIns before conectaModem runs. Commands
        ' left from an earlier session are dropped so they are not sent to this panel.
        modemIns.tipoEnlace = tipo
        modemIns.codigoAcceso = leeCodigoProgramador()
        mandarComandos.Clear()
        BotonConectar.Text = "Desconectar"
        BotonConectar.Image = ImageConexion.Images("desconectar")
        ' The link settings are locked while the link is up; desconectar unlocks them.
        ComboEnlace.Enabled = False
        ComboModoEnlace.Enabled = False
        ComboComm.Enabled = False
        NumericUDP.Enabled = False
        ' A failed open goes through desconectar, which restores the button and re-enables the
        ' settings.
        If Not conectaModem() Then
            MsgBox("No se puede abrir el enlace con la central!", MsgBoxStyle.Exclamation, "Error")
            desconectar()
        End If
    End Sub

    ''' <summary>
    ''' Stops the link and leaves the monitor as it is before connecting.
    ''' </summary>
    Public Sub desconectar()
        cierraModem()
        mandarComandos.Clear()

        ' Each indicator is redrawn with zero, so no zone, memory, fault or panel state from the
        ' closed link stays on screen.
        zonasExcluidas(0, True)
        zonasVioladas(0)
        memoriasVioladas(0)
        estadoFallas(0)
        estadoPanel(0, 0, 0, True)

        ' The monitor tab and the UDP command button stay off until a new link enables them;
        ' checkBotonComandoUDP is the public way back for the button.
        TabPageMonitor.Enabled = False
        BotonComandoUDP.Enabled = False
        ProgressIO.Value = 0
        LabelComandos.Text = ""
        BotonConectar.Text = "Conectar"
        BotonConectar.Image = ImageConexion.Images("conectar")
        ComboEnlace.Enabled = True
        ComboModoEnlace.Enabled = True
        ComboComm.Enabled = True
        NumericUDP.Enabled = True
    End Sub

    ''' <summary>
    ''' Replies that arrive while the window is disabled are dropped (modComunicaciones), and
    ''' under Mono a modal dialog disables the window: once it is enabled again the command in
    ''' flight is sent again, so the link goes on.
    ''' </summary>
    Private Sub mainForm_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.EnabledChanged
        If Enabled AndAlso modemIns.estadoModem = modem.estadosModem.CONECTADO Then modemIns.repiteUltimoComando()
    End Sub

    Public Sub checkBotonComandoUDP()
        ' Reverses only the lock that desconectar puts on the button.
        BotonComandoUDP.Enabled = True
    End Sub

    Private Sub BotonArmar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BotonArmar.Click
        ' Commands are queued by name with agregarComando and sent by the link in turn; the
        ' buttons only queue them.
        agregarComando("ARMAR")
    End Sub

    Private Sub BotonDesarmar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BotonDesarmar.Click
        agregarComando("DESARMAR")
    End Sub

    Private Sub BotonPanico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BotonPanico.Click
        agregarComando("PANICO")
    End Sub

    Private Sub botonLeerHora_Click(ByVal sender As Object, ByVal e As EventArgs) Handles botonLeerHora.Click
        agregarComando("LEER_HORA")
    End Sub

    Private Sub botonEscribirHora_Click(ByVal sender As Object, ByVal e As EventArgs) Handles botonEscribirHora.Click
        agregarComando("ESCRIBIR_HORA")
    End Sub

    ''' <summary>
    ''' Each click toggles zone N in the mask to send, which starts from the zones the panel
    ''' reported excluded; the LED shows the pending state until the mask is sent.
    ''' </summary>
    Private Sub ProgramarExclusion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProgramarExclusion1.Click, ProgramarExclusion2.Click, ProgramarExclusion3.Click, ProgramarExclusion4.Click, ProgramarExclusion5.Click, ProgramarExclusion6.Click, ProgramarExclusion7.Click, ProgramarExclusion8.Click, ProgramarExclusion9.Click, ProgramarExclusion10.Click, ProgramarExclusion11.Click, ProgramarExclusion12.Click, ProgramarExclusion13.Click, ProgramarExclusion14.Click, ProgramarExclusion15.Click, ProgramarExclusion16.Click
        ' The zone number comes from the control's name. For example, "ProgramarExclusion12"
        ' leaves "12", and Val gives 12, which is bit 11 (&H800).
        Dim n As Integer = Val(CType(sender, Control).Name.Substring("ProgramarExclusion".Length))
        ' The first click of a batch seeds the mask from the zones the panel reported. Later
        ' clicks, while EXCLUIR_ZONAS is still queued, only toggle bits. For example, with &H0005
        ' reported, clicking zone 2 gives &H0007.
        If Not mandarComandos.Contains("EXCLUIR_ZONAS") Then
            zonaExluir = zonaExcluidas
            agregarComando("EXCLUIR_ZONAS")
        End If
        ' Zone 16 gives 1 << 15 = 32768, which still fits a UShort.
        zonaExluir = zonaExluir Xor CUShort(1 << (n - 1))
        CType(sender, PictureBox).BackgroundImage = If((zonaExluir And (1 << (n - 1))) <> 0, My.Resources.led_yellow, My.Resources.led_off)
    End Sub

    Private Sub ProgramarPGM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProgramarPGM1.Click, ProgramarPGM2.Click, ProgramarPGM3.Click, ProgramarPGM4.Click, ProgramarPGM5.Click, ProgramarPGM6.Click, ProgramarPGM7.Click, ProgramarPGM8.Click
        ' Unlike the exclusion mask, pgmProgramar is not reseeded from the panel: each click
        ' toggles the mask as it last stood. PGM8 sets bit 7 (128), which fits a Byte.
        Dim n As Integer = Val(CType(sender, Control).Name.Substring("ProgramarPGM".Length))
        pgmProgramar = pgmProgramar Xor CByte(1 << (n - 1))
        CType(sender, PictureBox).BackgroundImage = If((pgmProgramar And (1 << (n - 1))) <> 0, My.Resources.led_yellow, My.Resources.led_off)
        If Not mandarComandos.Contains("PROGRAMAR_PGM") Then agregarComando("PROGRAMAR_PGM")
    End Sub

    Private Sub ProgramarParticion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProgramarParticion1.Click, ProgramarParticion2.Click, ProgramarParticion3.Click, ProgramarParticion4.Click
        ' Only one PROGRAMAR_PARTICION is queued, so partProgram holds the last partition clicked
        ' (1 to 4) when the command is sent.
        partProgram = Val(CType(sender, Control).Name.Substring("ProgramarParticion".Length))
        CType(sender, PictureBox).BackgroundImage = My.Resources.led_yellow
        If Not mandarComandos.Contains("PROGRAMAR_PARTICION") Then agregarComando("PROGRAMAR_PARTICION")
    End Sub

    ''' <summary>
    ''' Drops what is queued; the next reply goes back to polling the status.
    ''' </summary>
    Private Sub PictureCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureCancel.Click
        mandarComandos.Clear()
        ProgressIO.Value = 0
        ' LeerEventos is disabled when a read of events is queued, so cancelling the queue has to
        ' enable it again.
        LeerEventos.Enabled = True
    End Sub
#End Region

#Region "Secciones y eventos del abonado"
    ''' <summary>
    ''' Queues a read or a write of each section, in ascending posicion so that neighbours merge.
    ''' </summary>
    Private Sub encolaSecciones(ByVal ids As IEnumerable(Of Integer), ByVal escribir As Boolean)
        ' The panel is looked up again from the subscriber, so nothing is queued without a
        ' subscriber or with an unknown panel.
        If abonadoSeleccionado Is Nothing Then Return
        Dim pan As panel = panel.findPanelById(paneles, abonadoSeleccionado.id_panel)
        If pan Is Nothing Then Return
        ' The panel's sections are walked, not ids. Each section is queued at most once per call,
        ' whatever duplicates ids holds, and ids not found in the panel are ignored.
        For Each sec As seccion In pan.secciones.Where(Function(x) ids.Contains(x.id_seccion)).OrderBy(Function(x) x.posicion)
            If escribir Then
                ' For example, section 12 queues "ESCRIBIR_SECCION:12:" followed by the
                ' subscriber's own data for that section.
                agregarComando("ESCRIBIR_SECCION:" & sec.id_seccion & ":" & abonadoSeleccionado.secciones.dataSeccionToString(sec, True))
            Else
                agregarComando("LEER_SECCION:" & sec.id_seccion)
            End If
        Next
    End Sub

    ' Ids of the grid rows (as filtered) whose column is ticked, or of every row.
    Private Function seccionesDeLaGrilla(ByVal columna As String) As List(Of Integer)
        Dim ids As New List(Of Integer)
        For Each fila As DataRowView In bSourceSecciones.List
            ' bSourceSecciones.List honours the current Filter, so only visible rows count. An
            ' empty columna takes every visible row.
            If columna = "" OrElse fila(columna) = True Then ids.Add(fila("id_seccion"))
        Next
        Return ids
    End Function

    Private Sub LeerTodo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeerTodo.Click
        ' encolaSecciones looks the panel up again from abonadoSeleccionado, so nothing is queued
        ' without a subscriber even when panelSeleccionado is set.
        If panelSeleccionado IsNot Nothing Then encolaSecciones(panelSeleccionado.secciones.Select(Function(x) x.id_seccion), False)
    End Sub

    Private Sub EscribirTodo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EscribirTodo.Click
        If panelSeleccionado IsNot Nothing Then encolaSecciones(panelSeleccionado.secciones.Select(Function(x) x.id_seccion), True)
    End Sub

    Private Sub LeerSeleccionado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeerSeleccionado.Click
        encolaSecciones(seccionesDeLaGrilla("Leer"), False)
    End Sub

    Private Sub EscribirSeleccionado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EscribirSeleccionado.Click
        encolaSecciones(seccionesDeLaGrilla("Escribir"), True)
    End Sub

    Private Sub BotonGruposSecciones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BotonGruposSecciones.Click
        If abonadoSeleccionado Is Nothing Then Return
        gruposSeccionesForm.preparaForm()
        If gruposSeccionesForm.ShowDialog() = DialogResult.OK Then
            ' Val turns each stored entry into a number. Reads are queued before writes, and
            ' entries that match no section of the panel are dropped by encolaSecciones.
            encolaSecciones(leerSecciones.Select(Function(x) CInt(Val(x))), False)
            encolaSecciones(escribirSecciones.Select(Function(x) CInt(Val(x))), True)
        End If
    End Sub

    Private Sub DataSecciones_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DataSecciones.CellBeginEdit
        marcaLeerEscribir(DataSecciones, e)
    End Sub

    ''' <summary>
    ''' Edits the subscriber's own values of the section in seccionForm.
    ''' </summary>
    Private Sub DataSecciones_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataSecciones.DoubleClick
        If DataSecciones.SelectedRows.Count < 1 OrElse abonadoSeleccionado Is Nothing Then Return
        ' The shared panel, section and configuration selections are refreshed from the subscriber
        ' and the clicked row before the dialog is prepared. usaConfiguracionAbonado is set before
        ' preparaForm.
        panelSeleccionado = panel.findPanelById(paneles, abonadoSeleccionado.id_panel)
        If panelSeleccionado Is Nothing Then Return
        seccionSeleccionada = seccion.findSeccionById(panelSeleccionado.secciones, DataSecciones.SelectedRows(0).DataBoundItem("id_seccion"))
        configuracionSeleccionada = configuracion.findConfiguracionById(configuraciones, abonadoSeleccionado.id_configuracion)
        With seccionForm
            .usaConfiguracionAbonado = True
            .preparaForm(True)
            .ShowDialog()
        End With
    End Sub

    Private Sub TextFiltro_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextFiltro.KeyDown
        ' The filter is applied only once the grid is bound. Marking Enter as handled keeps the
        ' key from being processed further.
        If e.KeyCode = Keys.Enter AndAlso bSourceSecciones.DataSource IsNot Nothing Then
            e.Handled = True
            ' Text matches either an id or part of the description. For example, "abc" gives
            ' "id_seccion=0 OR descripcion LIKE '%abc%'", and a quote is doubled so "a'b" becomes
            ' 'a''b'.
            bSourceSecciones.Filter = "id_seccion=" & Val(TextFiltro.Text) & " OR descripcion LIKE '%" & TextFiltro.Text.Replace("'", "''") & "%'"
        End If
    End Sub

    Private Sub LeerEventos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeerEventos.Click
        ' Disabled so the read cannot be queued twice; PictureCancel_Click enables it again.
        LeerEventos.Enabled = False
        agregarComando("LEER_EVENTOS")
    End Sub

    ''' <summary>
    ''' On connect and on a new selection the sections and events tabs are marked "RD": their grid
    ''' is rebuilt when shown.
    ''' </summary>
    Private Sub TabPanel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabPanel.SelectedIndexChanged
        ' The tag is cleared before building, so later visits to the tab do not rebuild it until
        ' it is marked "RD" again. A tab without the mark returns at once.
        If CStr(TabPanel.SelectedTab.Tag) <> "RD" Then Return
        TabPanel.SelectedTab.Tag = ""
        If TabPanel.SelectedTab Is TabPageSecciones Then
            preparaSecciones(DataSecciones, eliminarColumnasSecciones, bSourceSecciones, panelSeleccionado, True)
            acomodaColumnas(DataSecciones, eliminarColumnasSecciones)
        ElseIf TabPanel.SelectedTab Is TabPageEventos Then
            actualizaListaEventos()
        End If
    End Sub

    ''' <summary>
    ''' ids is one section id or several joined by "/" (a merged read or write).
    ''' </summary>
    Public Sub seccionLeida(ByVal ids As String)
        marcaSecciones(ids, "Leer")
    End Sub

    Public Sub seccionEscrita(ByVal ids As String)
        marcaSecciones(ids, "Escribir")
    End Sub

    ' Clears the tick of each section done and stores the subscriber's values.
    Private Sub marcaSecciones(ByVal ids As String, ByVal columna As String)
        If bSourceSecciones IsNot Nothing AndAlso bSourceSecciones.DataSource IsNot Nothing Then
            ' For example, "12/13/" yields 12 and 13; the trailing separator gives no empty id.
            For Each id As String In ids.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                ' Select runs on the underlying DataTable, not the filtered view, so rows hidden
                ' by TextFiltro are unticked too.
                For Each fila As DataRow In CType(bSourceSecciones.DataSource, DataTable).Select("id_seccion=" & Val(id))
                    fila(columna) = False
                Next
            Next
            DataSecciones.Refresh()
        End If

        If abonadoSeleccionado IsNot Nothing Then
            ' The stored values are replaced as a whole: all rows are deleted and every value in
            ' memory is saved again. This happens on each read or write reply, even when the grid
            ' is not bound.
            deleteAbonadoValores(abonadoSeleccionado.id_abonado)
            For Each valor As configuracionValor In abonadoSeleccionado.secciones.configuracionValores
                saveAbonadoValores(valor, abonadoSeleccionado.id_abonado)
            Next
        End If
    End Sub

    Public Sub actualizaListaEventos()
        ' The same column list is passed to both calls, so the columns preparaEventos sets aside
        ' are the ones acomodaColumnas works with.
        preparaEventos(DataEventos, eliminarColumnasEventos, bSourceEventos, abonadoSeleccionado)
        acomodaColumnas(DataEventos, eliminarColumnasEventos)
    End Sub
#End Region

End Class
End Namespace
