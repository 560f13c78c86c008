Imports System.Data.OleDb
Imports Serie
Imports serieUSB

Namespace SyriRa
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    Private eliminarColumnasSecciones As New List(Of String)
    Private eliminarColumnasEventos As New List(Of String)

#Region "Inicio y salida"
    Private Sub mainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        configModule.defaultConfig()
        readConfig(APP_CFG_PATH & "config.ini")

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

        Using login As New loginForm
            login.TextUsuario.Text = lastUser
            If login.ShowDialog(Me) <> DialogResult.OK Then
                endApplication(False)
                Return
            End If
        End Using
        LoginState.Text = currentUser.v

        bSourceSecciones = New BindingSource
        bSourceEventos = New BindingSource

        For Each tipo As tiposEnlace In [Enum].GetValues(GetType(tiposEnlace))
            ComboEnlace.Items.Add(tiposEnlaceToString(tipo))
        Next
        ComboEnlace.SelectedItem = tiposEnlaceToString(configModule.tipoEnlace)
        For Each modo As modosEnlace In [Enum].GetValues(GetType(modosEnlace))
            ComboModoEnlace.Items.Add(modosEnlaceToString(modo))
        Next
        ComboModoEnlace.SelectedItem = modosEnlaceToString(configModule.modoEnlace)
        ComboComm.Items.AddRange(buscaPuertos())
        ComboComm.SelectedItem = numeroCOMM

        loaded = True
    End Sub

    Private Sub mainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing AndAlso Not endApplication() Then e.Cancel = True
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripMenuItem.Click
        endApplication()
    End Sub
#End Region

#Region "Usuarios, abonados, configuraciones y acerca de"
    Private Sub MenuUsuarios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuUsuarios.Click, ToolStripUsuarios.Click
        usersForm.ShowDialog()
    End Sub

    Private Sub MenuAbonados_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAbonados.Click, ToolStripAbonados.Click
        abonadosForm.cargaForm()
        abonadosForm.preparaForm()
        abonadosForm.ShowDialog()
        muestraAbonadoSeleccionado()
    End Sub

    Private Sub BuscarAbonado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BuscarAbonado.Click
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

                .secciones.configuracionValores.Clear()
                readAbonadoValores(abonadoSeleccionado)
                If .secciones.configuracionValores.Count = 0 AndAlso configuracionSeleccionada IsNot Nothing Then
                    configuracionSeleccionada.copyTo(.secciones)
                End If
            End With
        End If

        preparaSecciones(DataSecciones, eliminarColumnasSecciones, bSourceSecciones, panelSeleccionado, True)
        acomodaColumnas(DataSecciones, eliminarColumnasSecciones)
        actualizaListaEventos()
    End Sub
#End Region

#Region "Enlace con la central"
    ''' <summary>
    ''' Stops the link and leaves the monitor as it is before connecting.
    ''' </summary>
    Public Sub desconectar()
        cierraModem()
        mandarComandos.Clear()

        zonasExcluidas(0, True)
        zonasVioladas(0)
        memoriasVioladas(0)
        estadoFallas(0)
        estadoPanel(0, 0, 0, True)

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

    Public Sub checkBotonComandoUDP()
        BotonComandoUDP.Enabled = True
    End Sub
#End Region

#Region "Secciones y eventos del abonado"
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
            For Each id As String In ids.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                For Each fila As DataRow In CType(bSourceSecciones.DataSource, DataTable).Select("id_seccion=" & Val(id))
                    fila(columna) = False
                Next
            Next
            DataSecciones.Refresh()
        End If

        If abonadoSeleccionado IsNot Nothing Then
            deleteAbonadoValores(abonadoSeleccionado.id_abonado)
            For Each valor As configuracionValor In abonadoSeleccionado.secciones.configuracionValores
                saveAbonadoValores(valor, abonadoSeleccionado.id_abonado)
            Next
        End If
    End Sub

    Public Sub actualizaListaEventos()
        preparaEventos(DataEventos, eliminarColumnasEventos, bSourceEventos, abonadoSeleccionado)
        acomodaColumnas(DataEventos, eliminarColumnasEventos)
    End Sub
#End Region

End Class
End Namespace
