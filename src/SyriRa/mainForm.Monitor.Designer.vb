Namespace SyriRa
Partial Class mainForm
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentMonitor()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BuscarAbonado, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox5, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox3, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(509, 106)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.AutoSize = True
        Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox4.Controls.Add(Me.TextPanel)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(60, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox4.Size = New System.Drawing.Size(220, 47)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Panel"
        '
        'TextPanel
        '
        Me.TextPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextPanel.Location = New System.Drawing.Point(6, 20)
        Me.TextPanel.Name = "TextPanel"
        Me.TextPanel.ReadOnly = True
        Me.TextPanel.Size = New System.Drawing.Size(208, 21)
        Me.TextPanel.TabIndex = 2
        Me.TextPanel.TabStop = False
        '
        'BuscarAbonado
        '
        Me.BuscarAbonado.AutoSize = True
        Me.BuscarAbonado.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BuscarAbonado.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BuscarAbonado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuscarAbonado.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlLightLight
        Me.BuscarAbonado.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BuscarAbonado.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BuscarAbonado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BuscarAbonado.Image = CType(resources.GetObject("BuscarAbonado.Image"), System.Drawing.Image)
        Me.BuscarAbonado.Location = New System.Drawing.Point(3, 3)
        Me.BuscarAbonado.Name = "BuscarAbonado"
        Me.TableLayoutPanel2.SetRowSpan(Me.BuscarAbonado, 2)
        Me.BuscarAbonado.Size = New System.Drawing.Size(51, 100)
        Me.BuscarAbonado.TabIndex = 1
        Me.BuscarAbonado.Text = "Buscar"
        Me.BuscarAbonado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BuscarAbonado.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.TextAbonado)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(60, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(220, 47)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Abonado"
        '
        'TextAbonado
        '
        Me.TextAbonado.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextAbonado.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextAbonado.Location = New System.Drawing.Point(6, 20)
        Me.TextAbonado.Name = "TextAbonado"
        Me.TextAbonado.ReadOnly = True
        Me.TextAbonado.Size = New System.Drawing.Size(208, 21)
        Me.TextAbonado.TabIndex = 2
        Me.TextAbonado.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.AutoSize = True
        Me.GroupBox5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox5.Controls.Add(Me.TextTelefono)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(286, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox5.Size = New System.Drawing.Size(220, 47)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Teléfono"
        '
        'TextTelefono
        '
        Me.TextTelefono.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextTelefono.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextTelefono.Location = New System.Drawing.Point(6, 20)
        Me.TextTelefono.Name = "TextTelefono"
        Me.TextTelefono.Size = New System.Drawing.Size(208, 21)
        Me.TextTelefono.TabIndex = 2
        Me.TextTelefono.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.Controls.Add(Me.TextConfig)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(286, 56)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox3.Size = New System.Drawing.Size(220, 47)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Configuración"
        '
        'TextConfig
        '
        Me.TextConfig.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextConfig.Location = New System.Drawing.Point(6, 20)
        Me.TextConfig.Name = "TextConfig"
        Me.TextConfig.ReadOnly = True
        Me.TextConfig.Size = New System.Drawing.Size(208, 21)
        Me.TextConfig.TabIndex = 2
        Me.TextConfig.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 3)
        Me.Panel2.Controls.Add(Me.TabPanel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1026, 333)
        Me.Panel2.TabIndex = 2
        '
        'TabPanel
        '
        Me.TabPanel.Controls.Add(Me.TabPageMonitor)
        Me.TabPanel.Controls.Add(Me.TabPageSecciones)
        Me.TabPanel.Controls.Add(Me.TabPageEventos)
        Me.TabPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPanel.Location = New System.Drawing.Point(0, 0)
        Me.TabPanel.Name = "TabPanel"
        Me.TabPanel.SelectedIndex = 0
        Me.TabPanel.Size = New System.Drawing.Size(1026, 333)
        Me.TabPanel.TabIndex = 6
        '
        'TabPageMonitor
        '
        Me.TabPageMonitor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageMonitor.Controls.Add(Me.TablePanel)
        Me.TabPageMonitor.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonitor.Name = "TabPageMonitor"
        Me.TabPageMonitor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMonitor.Size = New System.Drawing.Size(1018, 307)
        Me.TabPageMonitor.TabIndex = 2
        Me.TabPageMonitor.Text = "Visor"
        '
        'TablePanel
        '
        Me.TablePanel.ColumnCount = 2
        Me.TablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TablePanel.Controls.Add(Me.GroupBox9, 1, 1)
        Me.TablePanel.Controls.Add(Me.GroupBox8, 1, 0)
        Me.TablePanel.Controls.Add(Me.GroupBox6, 0, 1)
        Me.TablePanel.Controls.Add(Me.GroupBox7, 0, 0)
        Me.TablePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel.Location = New System.Drawing.Point(3, 3)
        Me.TablePanel.Name = "TablePanel"
        Me.TablePanel.RowCount = 3
        Me.TablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TablePanel.Size = New System.Drawing.Size(1012, 301)
        Me.TablePanel.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.AutoSize = True
        Me.GroupBox9.Controls.Add(Me.MiTableLayoutPanel3)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(494, 186)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(515, 112)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Comandos"
        '
        'MiTableLayoutPanel3
        '
        Me.MiTableLayoutPanel3.AutoSize = True
        Me.MiTableLayoutPanel3.ColumnCount = 2
        Me.MiTableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MiTableLayoutPanel3.Controls.Add(Me.BotonPanico, 0, 0)
        Me.MiTableLayoutPanel3.Controls.Add(Me.BotonArmar, 0, 1)
        Me.MiTableLayoutPanel3.Controls.Add(Me.BotonDesarmar, 0, 2)
        Me.MiTableLayoutPanel3.Controls.Add(Me.ComboArmar, 1, 1)
        Me.MiTableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MiTableLayoutPanel3.Location = New System.Drawing.Point(3, 17)
        Me.MiTableLayoutPanel3.Name = "MiTableLayoutPanel3"
        Me.MiTableLayoutPanel3.RowCount = 3
        Me.MiTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel3.Size = New System.Drawing.Size(509, 91)
        Me.MiTableLayoutPanel3.TabIndex = 1
        '
        'BotonPanico
        '
        Me.BotonPanico.AutoSize = True
        Me.BotonPanico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BotonPanico.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BotonPanico.Location = New System.Drawing.Point(3, 3)
        Me.BotonPanico.Name = "BotonPanico"
        Me.BotonPanico.Size = New System.Drawing.Size(91, 25)
        Me.BotonPanico.TabIndex = 4
        Me.BotonPanico.TabStop = False
        Me.BotonPanico.Text = "Pánico"
        Me.BotonPanico.UseVisualStyleBackColor = True
        '
        'BotonArmar
        '
        Me.BotonArmar.AutoSize = True
        Me.BotonArmar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BotonArmar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BotonArmar.Location = New System.Drawing.Point(3, 34)
        Me.BotonArmar.Name = "BotonArmar"
        Me.BotonArmar.Size = New System.Drawing.Size(91, 23)
        Me.BotonArmar.TabIndex = 5
        Me.BotonArmar.TabStop = False
        Me.BotonArmar.Text = "Armar"
        Me.BotonArmar.UseVisualStyleBackColor = True
        '
        'BotonDesarmar
        '
        Me.BotonDesarmar.AutoSize = True
        Me.BotonDesarmar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BotonDesarmar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BotonDesarmar.Location = New System.Drawing.Point(3, 63)
        Me.BotonDesarmar.Name = "BotonDesarmar"
        Me.BotonDesarmar.Size = New System.Drawing.Size(91, 25)
        Me.BotonDesarmar.TabIndex = 6
        Me.BotonDesarmar.TabStop = False
        Me.BotonDesarmar.Text = "Desarmar"
        Me.BotonDesarmar.UseVisualStyleBackColor = True
        '
        'ComboArmar
        '
        Me.ComboArmar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboArmar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArmar.FormattingEnabled = True
        Me.ComboArmar.Items.AddRange(New Object() {"Ausente con demora de entrada", "Ausente sin demora de entrada", "Presente con demora de entrada", "Presente sin demora de entrada"})
        Me.ComboArmar.Location = New System.Drawing.Point(100, 34)
        Me.ComboArmar.Name = "ComboArmar"
        Me.ComboArmar.Size = New System.Drawing.Size(406, 21)
        Me.ComboArmar.TabIndex = 7
        '
        'GroupBox8
        '
        Me.GroupBox8.AutoSize = True
        Me.GroupBox8.Controls.Add(Me.MiTableLayoutPanel2)
        Me.GroupBox8.Controls.Add(Me.MiTableLayoutPanel1)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(494, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(515, 177)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Información del panel"
        '
        'MiTableLayoutPanel2
        '
        Me.MiTableLayoutPanel2.AutoSize = True
        Me.MiTableLayoutPanel2.ColumnCount = 4
        Me.MiTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label52, 3, 4)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label51, 3, 3)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label50, 3, 1)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label49, 3, 2)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label48, 1, 4)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label47, 1, 3)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label46, 1, 1)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label45, 1, 2)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_DelayEntrada, 2, 1)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_ArmadoModoPresente, 2, 3)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_SinDelayEntrada, 2, 4)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_Sirena, 0, 4)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_Armado, 0, 1)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_Autoarmando, 2, 2)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_Fallas, 0, 3)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_Sistema, 0, 2)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label44, 3, 0)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Label43, 1, 0)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_DelaySalida, 2, 0)
        Me.MiTableLayoutPanel2.Controls.Add(Me.Panel_Listo, 0, 0)
        Me.MiTableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MiTableLayoutPanel2.Location = New System.Drawing.Point(3, 48)
        Me.MiTableLayoutPanel2.Name = "MiTableLayoutPanel2"
        Me.MiTableLayoutPanel2.RowCount = 5
        Me.MiTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MiTableLayoutPanel2.Size = New System.Drawing.Size(509, 115)
        Me.MiTableLayoutPanel2.TabIndex = 1
        '
        'Label52
        '
        Me.Label52.AutoEllipsis = True
        Me.Label52.AutoSize = True
        Me.Label52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label52.Location = New System.Drawing.Point(108, 92)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(398, 23)
        Me.Label52.TabIndex = 44
        Me.Label52.Text = "Sin delay de entrada"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.AutoEllipsis = True
        Me.Label51.AutoSize = True
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Location = New System.Drawing.Point(108, 69)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(398, 23)
        Me.Label51.TabIndex = 43
        Me.Label51.Text = "Armado en modo presente"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.AutoEllipsis = True
        Me.Label50.AutoSize = True
        Me.Label50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label50.Location = New System.Drawing.Point(108, 23)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(398, 23)
        Me.Label50.TabIndex = 42
        Me.Label50.Text = "Delay de entrada"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoEllipsis = True
        Me.Label49.AutoSize = True
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label49.Location = New System.Drawing.Point(108, 46)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(398, 23)
        Me.Label49.TabIndex = 41
        Me.Label49.Text = "Auto-armando"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.AutoEllipsis = True
        Me.Label48.AutoSize = True
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.Location = New System.Drawing.Point(26, 92)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 23)
        Me.Label48.TabIndex = 40
        Me.Label48.Text = "Sirena"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.AutoEllipsis = True
        Me.Label47.AutoSize = True
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label47.Location = New System.Drawing.Point(26, 69)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(53, 23)
        Me.Label47.TabIndex = 39
        Me.Label47.Text = "Fallas"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoEllipsis = True
        Me.Label46.AutoSize = True
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Location = New System.Drawing.Point(26, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(53, 23)
        Me.Label46.TabIndex = 38
        Me.Label46.Text = "Armado"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.AutoEllipsis = True
        Me.Label45.AutoSize = True
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Location = New System.Drawing.Point(26, 46)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 23)
        Me.Label45.TabIndex = 37
        Me.Label45.Text = "Sistema"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_DelayEntrada
        '
        Me.Panel_DelayEntrada.BackgroundImage = CType(resources.GetObject("Panel_DelayEntrada.BackgroundImage"), System.Drawing.Image)
        Me.Panel_DelayEntrada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_DelayEntrada.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_DelayEntrada.Location = New System.Drawing.Point(85, 26)
        Me.Panel_DelayEntrada.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_DelayEntrada.Name = "Panel_DelayEntrada"
        Me.Panel_DelayEntrada.Size = New System.Drawing.Size(17, 17)
        Me.Panel_DelayEntrada.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_DelayEntrada.TabIndex = 36
        Me.Panel_DelayEntrada.TabStop = False
        '
        'Panel_ArmadoModoPresente
        '
        Me.Panel_ArmadoModoPresente.BackgroundImage = CType(resources.GetObject("Panel_ArmadoModoPresente.BackgroundImage"), System.Drawing.Image)
        Me.Panel_ArmadoModoPresente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_ArmadoModoPresente.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_ArmadoModoPresente.Location = New System.Drawing.Point(85, 72)
        Me.Panel_ArmadoModoPresente.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_ArmadoModoPresente.Name = "Panel_ArmadoModoPresente"
        Me.Panel_ArmadoModoPresente.Size = New System.Drawing.Size(17, 17)
        Me.Panel_ArmadoModoPresente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_ArmadoModoPresente.TabIndex = 35
        Me.Panel_ArmadoModoPresente.TabStop = False
        '
        'Panel_SinDelayEntrada
        '
        Me.Panel_SinDelayEntrada.BackgroundImage = CType(resources.GetObject("Panel_SinDelayEntrada.BackgroundImage"), System.Drawing.Image)
        Me.Panel_SinDelayEntrada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_SinDelayEntrada.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_SinDelayEntrada.Location = New System.Drawing.Point(85, 95)
        Me.Panel_SinDelayEntrada.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_SinDelayEntrada.Name = "Panel_SinDelayEntrada"
        Me.Panel_SinDelayEntrada.Size = New System.Drawing.Size(17, 17)
        Me.Panel_SinDelayEntrada.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_SinDelayEntrada.TabIndex = 34
        Me.Panel_SinDelayEntrada.TabStop = False
        '
        'Panel_Sirena
        '
        Me.Panel_Sirena.BackgroundImage = CType(resources.GetObject("Panel_Sirena.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Sirena.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Sirena.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Sirena.Location = New System.Drawing.Point(3, 95)
        Me.Panel_Sirena.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_Sirena.Name = "Panel_Sirena"
        Me.Panel_Sirena.Size = New System.Drawing.Size(17, 17)
        Me.Panel_Sirena.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_Sirena.TabIndex = 33
        Me.Panel_Sirena.TabStop = False
        '
        'Panel_Armado
        '
        Me.Panel_Armado.BackgroundImage = CType(resources.GetObject("Panel_Armado.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Armado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Armado.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Armado.Location = New System.Drawing.Point(3, 26)
        Me.Panel_Armado.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_Armado.Name = "Panel_Armado"
        Me.Panel_Armado.Size = New System.Drawing.Size(17, 17)
        Me.Panel_Armado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_Armado.TabIndex = 32
        Me.Panel_Armado.TabStop = False
        '
        'Panel_Autoarmando
        '
        Me.Panel_Autoarmando.BackgroundImage = CType(resources.GetObject("Panel_Autoarmando.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Autoarmando.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Autoarmando.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Autoarmando.Location = New System.Drawing.Point(85, 49)
        Me.Panel_Autoarmando.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_Autoarmando.Name = "Panel_Autoarmando"
        Me.Panel_Autoarmando.Size = New System.Drawing.Size(17, 17)
        Me.Panel_Autoarmando.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_Autoarmando.TabIndex = 31
        Me.Panel_Autoarmando.TabStop = False
        '
        'Panel_Fallas
        '
        Me.Panel_Fallas.BackgroundImage = CType(resources.GetObject("Panel_Fallas.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Fallas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Fallas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Fallas.Location = New System.Drawing.Point(3, 72)
        Me.Panel_Fallas.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_Fallas.Name = "Panel_Fallas"
        Me.Panel_Fallas.Size = New System.Drawing.Size(17, 17)
        Me.Panel_Fallas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_Fallas.TabIndex = 30
        Me.Panel_Fallas.TabStop = False
        '
        'Panel_Sistema
        '
        Me.Panel_Sistema.BackgroundImage = CType(resources.GetObject("Panel_Sistema.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Sistema.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Sistema.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Sistema.Location = New System.Drawing.Point(3, 49)
        Me.Panel_Sistema.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_Sistema.Name = "Panel_Sistema"
        Me.Panel_Sistema.Size = New System.Drawing.Size(17, 17)
        Me.Panel_Sistema.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_Sistema.TabIndex = 29
        Me.Panel_Sistema.TabStop = False
        '
        'Label44
        '
        Me.Label44.AutoEllipsis = True
        Me.Label44.AutoSize = True
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Location = New System.Drawing.Point(108, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(398, 23)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "Delay de salida"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoEllipsis = True
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Location = New System.Drawing.Point(26, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 23)
        Me.Label43.TabIndex = 27
        Me.Label43.Text = "Listo"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_DelaySalida
        '
        Me.Panel_DelaySalida.BackgroundImage = CType(resources.GetObject("Panel_DelaySalida.BackgroundImage"), System.Drawing.Image)
        Me.Panel_DelaySalida.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_DelaySalida.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_DelaySalida.Location = New System.Drawing.Point(85, 3)
        Me.Panel_DelaySalida.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_DelaySalida.Name = "Panel_DelaySalida"
        Me.Panel_DelaySalida.Size = New System.Drawing.Size(17, 17)
        Me.Panel_DelaySalida.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_DelaySalida.TabIndex = 26
        Me.Panel_DelaySalida.TabStop = False
        '
        'Panel_Listo
        '
        Me.Panel_Listo.BackgroundImage = CType(resources.GetObject("Panel_Listo.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Listo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Listo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Listo.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Listo.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Panel_Listo.Name = "Panel_Listo"
        Me.Panel_Listo.Size = New System.Drawing.Size(17, 17)
        Me.Panel_Listo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Panel_Listo.TabIndex = 25
        Me.Panel_Listo.TabStop = False
        '
        'MiTableLayoutPanel1
        '
        Me.MiTableLayoutPanel1.AutoSize = True
        Me.MiTableLayoutPanel1.ColumnCount = 4
        Me.MiTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel1.Controls.Add(Me.LabelHora, 1, 0)
        Me.MiTableLayoutPanel1.Controls.Add(Me.Label26, 0, 0)
        Me.MiTableLayoutPanel1.Controls.Add(Me.botonLeerHora, 2, 0)
        Me.MiTableLayoutPanel1.Controls.Add(Me.botonEscribirHora, 3, 0)
        Me.MiTableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MiTableLayoutPanel1.Location = New System.Drawing.Point(3, 17)
        Me.MiTableLayoutPanel1.Name = "MiTableLayoutPanel1"
        Me.MiTableLayoutPanel1.RowCount = 1
        Me.MiTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.MiTableLayoutPanel1.Size = New System.Drawing.Size(509, 31)
        Me.MiTableLayoutPanel1.TabIndex = 0
        '
        'LabelHora
        '
        Me.LabelHora.AutoEllipsis = True
        Me.LabelHora.AutoSize = True
        Me.LabelHora.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelHora.Location = New System.Drawing.Point(46, 0)
        Me.LabelHora.Name = "LabelHora"
        Me.LabelHora.Size = New System.Drawing.Size(282, 31)
        Me.LabelHora.TabIndex = 3
        Me.LabelHora.Text = "-"
        Me.LabelHora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoEllipsis = True
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 31)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Hora:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'botonLeerHora
        '
        Me.botonLeerHora.AutoSize = True
        Me.botonLeerHora.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botonLeerHora.Location = New System.Drawing.Point(334, 3)
        Me.botonLeerHora.Name = "botonLeerHora"
        Me.botonLeerHora.Size = New System.Drawing.Size(75, 25)
        Me.botonLeerHora.TabIndex = 4
        Me.botonLeerHora.TabStop = False
        Me.botonLeerHora.Text = "Leer hora"
        Me.botonLeerHora.UseVisualStyleBackColor = True
        '
        'botonEscribirHora
        '
        Me.botonEscribirHora.AutoSize = True
        Me.botonEscribirHora.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.botonEscribirHora.Location = New System.Drawing.Point(415, 3)
        Me.botonEscribirHora.Name = "botonEscribirHora"
        Me.botonEscribirHora.Size = New System.Drawing.Size(91, 25)
        Me.botonEscribirHora.TabIndex = 5
        Me.botonEscribirHora.TabStop = False
        Me.botonEscribirHora.Text = "Escribir hora"
        Me.botonEscribirHora.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.AutoSize = True
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox6.Location = New System.Drawing.Point(3, 186)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(485, 112)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Opciones"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 19
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label28, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label29, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label30, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label31, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label32, 7, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label33, 8, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label34, 9, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion1, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion2, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion3, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion4, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion5, 6, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion6, 7, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion7, 8, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion8, 9, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM1, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM2, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM3, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM4, 5, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM5, 6, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM6, 7, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM7, 8, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarPGM8, 9, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarParticion1, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarParticion2, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarParticion3, 4, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarParticion4, 5, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion9, 11, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion10, 12, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion11, 13, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion12, 14, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion13, 15, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion14, 16, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion15, 17, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ProgramarExclusion16, 18, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label35, 11, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label36, 12, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label37, 13, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label38, 14, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label39, 15, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label40, 16, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label41, 17, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label42, 18, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(479, 92)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Excluir"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoEllipsis = True
        Me.Label23.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label23, 2)
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(3, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 23)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "PGM"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoEllipsis = True
        Me.Label24.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label24, 2)
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Location = New System.Drawing.Point(3, 69)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 23)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Partición"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoEllipsis = True
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Location = New System.Drawing.Point(66, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "1"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoEllipsis = True
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Location = New System.Drawing.Point(89, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "2"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoEllipsis = True
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Location = New System.Drawing.Point(112, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "3"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoEllipsis = True
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Location = New System.Drawing.Point(135, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 13)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "4"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoEllipsis = True
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Location = New System.Drawing.Point(158, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 13)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "5"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoEllipsis = True
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Location = New System.Drawing.Point(181, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 13)
        Me.Label32.TabIndex = 11
        Me.Label32.Text = "6"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoEllipsis = True
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Location = New System.Drawing.Point(204, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(17, 13)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "7"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoEllipsis = True
        Me.Label34.AutoSize = True
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Location = New System.Drawing.Point(227, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 13)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "8"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgramarExclusion1
        '
        Me.ProgramarExclusion1.BackgroundImage = CType(resources.GetObject("ProgramarExclusion1.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion1.Location = New System.Drawing.Point(66, 26)
        Me.ProgramarExclusion1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion1.Name = "ProgramarExclusion1"
        Me.ProgramarExclusion1.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion1.TabIndex = 22
        Me.ProgramarExclusion1.TabStop = False
        '
        'ProgramarExclusion2
        '
        Me.ProgramarExclusion2.BackgroundImage = CType(resources.GetObject("ProgramarExclusion2.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion2.Location = New System.Drawing.Point(89, 26)
        Me.ProgramarExclusion2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion2.Name = "ProgramarExclusion2"
        Me.ProgramarExclusion2.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion2.TabIndex = 23
        Me.ProgramarExclusion2.TabStop = False
        '
        'ProgramarExclusion3
        '
        Me.ProgramarExclusion3.BackgroundImage = CType(resources.GetObject("ProgramarExclusion3.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion3.Location = New System.Drawing.Point(112, 26)
        Me.ProgramarExclusion3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion3.Name = "ProgramarExclusion3"
        Me.ProgramarExclusion3.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion3.TabIndex = 24
        Me.ProgramarExclusion3.TabStop = False
        '
        'ProgramarExclusion4
        '
        Me.ProgramarExclusion4.BackgroundImage = CType(resources.GetObject("ProgramarExclusion4.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion4.Location = New System.Drawing.Point(135, 26)
        Me.ProgramarExclusion4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion4.Name = "ProgramarExclusion4"
        Me.ProgramarExclusion4.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion4.TabIndex = 25
        Me.ProgramarExclusion4.TabStop = False
        '
        'ProgramarExclusion5
        '
        Me.ProgramarExclusion5.BackgroundImage = CType(resources.GetObject("ProgramarExclusion5.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion5.Location = New System.Drawing.Point(158, 26)
        Me.ProgramarExclusion5.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion5.Name = "ProgramarExclusion5"
        Me.ProgramarExclusion5.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion5.TabIndex = 26
        Me.ProgramarExclusion5.TabStop = False
        '
        'ProgramarExclusion6
        '
        Me.ProgramarExclusion6.BackgroundImage = CType(resources.GetObject("ProgramarExclusion6.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion6.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion6.Location = New System.Drawing.Point(181, 26)
        Me.ProgramarExclusion6.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion6.Name = "ProgramarExclusion6"
        Me.ProgramarExclusion6.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion6.TabIndex = 27
        Me.ProgramarExclusion6.TabStop = False
        '
        'ProgramarExclusion7
        '
        Me.ProgramarExclusion7.BackgroundImage = CType(resources.GetObject("ProgramarExclusion7.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion7.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion7.Location = New System.Drawing.Point(204, 26)
        Me.ProgramarExclusion7.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion7.Name = "ProgramarExclusion7"
    End Sub


End Class
End Namespace
