Namespace SyriRa
Partial Class mainForm
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentSeccionesEventos()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        '
        'ToolSecciones
        '
        Me.ToolSecciones.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolSecciones.Size = New System.Drawing.Size(110, 275)
        Me.ToolSecciones.TabIndex = 4
        Me.ToolSecciones.Text = "ToolStrip1"
        '
        'LeerTodo
        '
        Me.LeerTodo.Image = CType(resources.GetObject("LeerTodo.Image"), System.Drawing.Image)
        Me.LeerTodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LeerTodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LeerTodo.Name = "LeerTodo"
        Me.LeerTodo.Size = New System.Drawing.Size(108, 49)
        Me.LeerTodo.Text = "Leer todo"
        Me.LeerTodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EscribirTodo
        '
        Me.EscribirTodo.Image = CType(resources.GetObject("EscribirTodo.Image"), System.Drawing.Image)
        Me.EscribirTodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EscribirTodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EscribirTodo.Name = "EscribirTodo"
        Me.EscribirTodo.Size = New System.Drawing.Size(108, 49)
        Me.EscribirTodo.Text = "Escribir todo"
        Me.EscribirTodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(108, 6)
        '
        'LeerSeleccionado
        '
        Me.LeerSeleccionado.Image = CType(resources.GetObject("LeerSeleccionado.Image"), System.Drawing.Image)
        Me.LeerSeleccionado.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LeerSeleccionado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LeerSeleccionado.Name = "LeerSeleccionado"
        Me.LeerSeleccionado.Size = New System.Drawing.Size(108, 49)
        Me.LeerSeleccionado.Text = "Leer seleccionado"
        Me.LeerSeleccionado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EscribirSeleccionado
        '
        Me.EscribirSeleccionado.Image = CType(resources.GetObject("EscribirSeleccionado.Image"), System.Drawing.Image)
        Me.EscribirSeleccionado.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EscribirSeleccionado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EscribirSeleccionado.Name = "EscribirSeleccionado"
        Me.EscribirSeleccionado.Size = New System.Drawing.Size(108, 49)
        Me.EscribirSeleccionado.Text = "Escribir seleccionado"
        Me.EscribirSeleccionado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(108, 6)
        '
        'BotonGruposSecciones
        '
        Me.BotonGruposSecciones.Image = CType(resources.GetObject("BotonGruposSecciones.Image"), System.Drawing.Image)
        Me.BotonGruposSecciones.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BotonGruposSecciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BotonGruposSecciones.Name = "BotonGruposSecciones"
        Me.BotonGruposSecciones.Size = New System.Drawing.Size(109, 49)
        Me.BotonGruposSecciones.Text = "Grupos de secciones"
        Me.BotonGruposSecciones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(108, 6)
        '
        'TabPageEventos
        '
        Me.TabPageEventos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageEventos.Controls.Add(Me.MiTableLayoutPanel6)
        Me.TabPageEventos.Location = New System.Drawing.Point(4, 22)
        Me.TabPageEventos.Name = "TabPageEventos"
        Me.TabPageEventos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageEventos.Size = New System.Drawing.Size(1018, 307)
        Me.TabPageEventos.TabIndex = 3
        Me.TabPageEventos.Text = "Eventos"
        '
        'MiTableLayoutPanel6
        '
        Me.MiTableLayoutPanel6.ColumnCount = 2
        Me.MiTableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel6.Controls.Add(Me.DataEventos, 0, 0)
        Me.MiTableLayoutPanel6.Controls.Add(Me.ToolEventos, 1, 0)
        Me.MiTableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MiTableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.MiTableLayoutPanel6.Name = "MiTableLayoutPanel6"
        Me.MiTableLayoutPanel6.RowCount = 2
        Me.MiTableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MiTableLayoutPanel6.Size = New System.Drawing.Size(1012, 302)
        Me.MiTableLayoutPanel6.TabIndex = 2
        '
        'DataEventos
        '
        Me.DataEventos.AllowUserToAddRows = False
        Me.DataEventos.AllowUserToDeleteRows = False
        Me.DataEventos.AllowUserToResizeRows = False
        Me.DataEventos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataEventos.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataEventos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataEventos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataEventos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataEventos.Location = New System.Drawing.Point(3, 3)
        Me.DataEventos.MultiSelect = False
        Me.DataEventos.Name = "DataEventos"
        Me.DataEventos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataEventos.Size = New System.Drawing.Size(931, 296)
        Me.DataEventos.StandardTab = True
        Me.DataEventos.TabIndex = 3
        '
        'ToolEventos
        '
        Me.ToolEventos.AutoSize = False
        Me.ToolEventos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ToolEventos.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolEventos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeerEventos, Me.ToolStripSeparator5})
        Me.ToolEventos.Location = New System.Drawing.Point(937, 0)
        Me.ToolEventos.Name = "ToolEventos"
        Me.ToolEventos.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolEventos.Size = New System.Drawing.Size(75, 302)
        Me.ToolEventos.TabIndex = 4
        '
        'LeerEventos
        '
        Me.LeerEventos.Image = CType(resources.GetObject("LeerEventos.Image"), System.Drawing.Image)
        Me.LeerEventos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LeerEventos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LeerEventos.Name = "LeerEventos"
        Me.LeerEventos.Size = New System.Drawing.Size(73, 49)
        Me.LeerEventos.Text = "Leer eventos"
        Me.LeerEventos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(73, 6)
        '
        'ProgressIO
        '
        Me.ProgressIO.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TableLayoutPanel1.SetColumnSpan(Me.ProgressIO, 2)
        Me.ProgressIO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressIO.Location = New System.Drawing.Point(3, 474)
        Me.ProgressIO.MinimumSize = New System.Drawing.Size(0, 20)
        Me.ProgressIO.Name = "ProgressIO"
        Me.ProgressIO.Size = New System.Drawing.Size(775, 23)
        Me.ProgressIO.Step = 1
        Me.ProgressIO.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressIO.TabIndex = 5
        '
        'PictureCancel
        '
        Me.PictureCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureCancel.Image = CType(resources.GetObject("PictureCancel.Image"), System.Drawing.Image)
        Me.PictureCancel.Location = New System.Drawing.Point(781, 471)
        Me.PictureCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureCancel.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PictureCancel.Name = "PictureCancel"
        Me.PictureCancel.Size = New System.Drawing.Size(251, 29)
        Me.PictureCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureCancel.TabIndex = 60
        Me.PictureCancel.TabStop = False
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(1174, 648)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolSecundario)
        Me.Controls.Add(Me.ToolStripMain)
        Me.Controls.Add(Me.Status1)
        Me.Controls.Add(Me.Menu1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mainForm"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SyriRa ::"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Menu1.ResumeLayout(False)
        Me.Menu1.PerformLayout()
        Me.Status1.ResumeLayout(False)
        Me.Status1.PerformLayout()
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        Me.ToolSecundario.ResumeLayout(False)
        Me.ToolSecundario.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelPanel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupParametros.ResumeLayout(False)
        Me.GroupParametros.PerformLayout()
        Me.MiTableLayoutPanel4.ResumeLayout(False)
        Me.MiTableLayoutPanel4.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.MiTableLayoutPanel5.ResumeLayout(False)
        CType(Me.PictureRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.NumericUDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabPanel.ResumeLayout(False)
        Me.TabPageMonitor.ResumeLayout(False)
        Me.TablePanel.ResumeLayout(False)
        Me.TablePanel.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.MiTableLayoutPanel3.ResumeLayout(False)
        Me.MiTableLayoutPanel3.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.MiTableLayoutPanel2.ResumeLayout(False)
        Me.MiTableLayoutPanel2.PerformLayout()
        CType(Me.Panel_DelayEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_ArmadoModoPresente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_SinDelayEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_Sirena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_Armado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_Autoarmando, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_Fallas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_Sistema, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_DelaySalida, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_Listo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiTableLayoutPanel1.ResumeLayout(False)
        Me.MiTableLayoutPanel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.ProgramarExclusion1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarPGM8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarParticion1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarParticion2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarParticion3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarParticion4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramarExclusion16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.Falla14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Falla4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGM8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Particion1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Particion2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Particion3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Particion4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoriaViolada16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaViolada16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZonaExcluida16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSecciones.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DataSecciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolSecciones.ResumeLayout(False)
        Me.ToolSecciones.PerformLayout()
        Me.TabPageEventos.ResumeLayout(False)
        Me.MiTableLayoutPanel6.ResumeLayout(False)
        CType(Me.DataEventos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolEventos.ResumeLayout(False)
        Me.ToolEventos.PerformLayout()
        CType(Me.PictureCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
