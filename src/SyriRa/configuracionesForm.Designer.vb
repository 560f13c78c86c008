Namespace SyriRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class configuracionesForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(configuracionesForm))
        Me.TableLayoutPanel1 = New SyriRa.miTableLayoutPanel()
        Me.TabOpciones = New SyriRa.miTabControl()
        Me.TabPageConfig = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New SyriRa.miTableLayoutPanel()
        Me.DataSecciones = New System.Windows.Forms.DataGridView()
        Me.TextFiltro = New System.Windows.Forms.TextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Imprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cancelar = New System.Windows.Forms.ToolStripButton()
        Me.Ok = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Copiar = New System.Windows.Forms.ToolStripButton()
        Me.Baja = New System.Windows.Forms.ToolStripButton()
        Me.Editar = New System.Windows.Forms.ToolStripButton()
        Me.TabPageGrupos = New System.Windows.Forms.TabPage()
        Me.MiTableLayoutPanel1 = New SyriRa.miTableLayoutPanel()
        Me.DataGruposSecciones = New System.Windows.Forms.DataGridView()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.GrupoCancelar = New System.Windows.Forms.ToolStripButton()
        Me.GrupoAceptar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrupoNuevo = New System.Windows.Forms.ToolStripButton()
        Me.GrupoEliminar = New System.Windows.Forms.ToolStripButton()
        Me.GrupoEditar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboConfig = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboPanel = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabOpciones.SuspendLayout()
        Me.TabPageConfig.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataSecciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPageGrupos.SuspendLayout()
        Me.MiTableLayoutPanel1.SuspendLayout()
        CType(Me.DataGruposSecciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabOpciones, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(624, 395)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TabOpciones
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TabOpciones, 5)
        Me.TabOpciones.Controls.Add(Me.TabPageConfig)
        Me.TabOpciones.Controls.Add(Me.TabPageGrupos)
        Me.TabOpciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabOpciones.Location = New System.Drawing.Point(3, 50)
        Me.TabOpciones.Name = "TabOpciones"
        Me.TabOpciones.SelectedIndex = 0
        Me.TabOpciones.Size = New System.Drawing.Size(618, 342)
        Me.TabOpciones.TabIndex = 1
        '
        'TabPageConfig
        '
        Me.TabPageConfig.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPageConfig.Location = New System.Drawing.Point(4, 22)
        Me.TabPageConfig.Name = "TabPageConfig"
        Me.TabPageConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageConfig.Size = New System.Drawing.Size(610, 316)
        Me.TabPageConfig.TabIndex = 0
        Me.TabPageConfig.Text = "Secciones"
        Me.TabPageConfig.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.DataSecciones, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextFiltro, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(604, 310)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'DataSecciones
        '
        Me.DataSecciones.AllowUserToAddRows = False
        Me.DataSecciones.AllowUserToDeleteRows = False
        Me.DataSecciones.AllowUserToResizeRows = False
        Me.DataSecciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataSecciones.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataSecciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel2.SetColumnSpan(Me.DataSecciones, 3)
        Me.DataSecciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSecciones.Location = New System.Drawing.Point(3, 30)
        Me.DataSecciones.MultiSelect = False
        Me.DataSecciones.Name = "DataSecciones"
        Me.DataSecciones.ReadOnly = True
        Me.DataSecciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataSecciones.Size = New System.Drawing.Size(598, 225)
        Me.DataSecciones.StandardTab = True
        Me.DataSecciones.TabIndex = 2
        '
        'TextFiltro
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextFiltro, 3)
        Me.TextFiltro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextFiltro.Location = New System.Drawing.Point(3, 3)
        Me.TextFiltro.Name = "TextFiltro"
        Me.TextFiltro.Size = New System.Drawing.Size(598, 21)
        Me.TextFiltro.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Imprimir, Me.ToolStripSeparator3, Me.Cancelar, Me.Ok})
        Me.ToolStrip2.Location = New System.Drawing.Point(404, 258)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(200, 52)
        Me.ToolStrip2.TabIndex = 2
        '
        'Imprimir
        '
        Me.Imprimir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Imprimir.Enabled = False
        Me.Imprimir.Image = CType(resources.GetObject("Imprimir.Image"), System.Drawing.Image)
        Me.Imprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.Size = New System.Drawing.Size(49, 49)
        Me.Imprimir.Text = "Imprimir"
        Me.Imprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 52)
        '
        'Cancelar
        '
        Me.Cancelar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Cancelar.Enabled = False
        Me.Cancelar.Image = CType(resources.GetObject("Cancelar.Image"), System.Drawing.Image)
        Me.Cancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.Size = New System.Drawing.Size(53, 49)
        Me.Cancelar.Text = "Cancelar"
        Me.Cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Ok
        '
        Me.Ok.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Ok.Enabled = False
        Me.Ok.Image = CType(resources.GetObject("Ok.Image"), System.Drawing.Image)
        Me.Ok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Ok.Name = "Ok"
        Me.Ok.Size = New System.Drawing.Size(49, 49)
        Me.Ok.Text = "Aceptar"
        Me.Ok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.Copiar, Me.Baja, Me.Editar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 258)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(404, 52)
        Me.ToolStrip1.TabIndex = 1
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'Copiar
        '
        Me.Copiar.Image = CType(resources.GetObject("Copiar.Image"), System.Drawing.Image)
        Me.Copiar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Copiar.Name = "Copiar"
        Me.Copiar.Size = New System.Drawing.Size(42, 49)
        Me.Copiar.Text = "Copiar"
        Me.Copiar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Baja
        '
        Me.Baja.Enabled = False
        Me.Baja.Image = CType(resources.GetObject("Baja.Image"), System.Drawing.Image)
        Me.Baja.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Baja.Name = "Baja"
        Me.Baja.Size = New System.Drawing.Size(47, 49)
        Me.Baja.Text = "Eliminar"
        Me.Baja.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Editar
        '
        Me.Editar.Enabled = False
        Me.Editar.Image = CType(resources.GetObject("Editar.Image"), System.Drawing.Image)
        Me.Editar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Editar.Name = "Editar"
        Me.Editar.Size = New System.Drawing.Size(39, 49)
        Me.Editar.Text = "Editar"
        Me.Editar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabPageGrupos
        '
        Me.TabPageGrupos.Controls.Add(Me.MiTableLayoutPanel1)
        Me.TabPageGrupos.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGrupos.Name = "TabPageGrupos"
        Me.TabPageGrupos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGrupos.Size = New System.Drawing.Size(610, 316)
        Me.TabPageGrupos.TabIndex = 1
        Me.TabPageGrupos.Text = "Grupos de secciones de acceso rápido"
        Me.TabPageGrupos.UseVisualStyleBackColor = True
        '
        'MiTableLayoutPanel1
        '
        Me.MiTableLayoutPanel1.ColumnCount = 2
        Me.MiTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.MiTableLayoutPanel1.Controls.Add(Me.DataGruposSecciones, 0, 0)
        Me.MiTableLayoutPanel1.Controls.Add(Me.ToolStrip3, 1, 1)
        Me.MiTableLayoutPanel1.Controls.Add(Me.ToolStrip4, 0, 1)
        Me.MiTableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MiTableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.MiTableLayoutPanel1.Name = "MiTableLayoutPanel1"
        Me.MiTableLayoutPanel1.RowCount = 2
        Me.MiTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MiTableLayoutPanel1.Size = New System.Drawing.Size(604, 310)
        Me.MiTableLayoutPanel1.TabIndex = 1
        '
        'DataGruposSecciones
        '
        Me.DataGruposSecciones.AllowUserToAddRows = False
        Me.DataGruposSecciones.AllowUserToDeleteRows = False
        Me.DataGruposSecciones.AllowUserToResizeRows = False
        Me.DataGruposSecciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGruposSecciones.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGruposSecciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MiTableLayoutPanel1.SetColumnSpan(Me.DataGruposSecciones, 3)
        Me.DataGruposSecciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGruposSecciones.Location = New System.Drawing.Point(3, 3)
        Me.DataGruposSecciones.MultiSelect = False
        Me.DataGruposSecciones.Name = "DataGruposSecciones"
        Me.DataGruposSecciones.ReadOnly = True
        Me.DataGruposSecciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGruposSecciones.Size = New System.Drawing.Size(598, 252)
        Me.DataGruposSecciones.StandardTab = True
        Me.DataGruposSecciones.TabIndex = 2
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrupoCancelar, Me.GrupoAceptar})
        Me.ToolStrip3.Location = New System.Drawing.Point(404, 258)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(200, 52)
        Me.ToolStrip3.TabIndex = 2
        '
        'GrupoCancelar
        '
        Me.GrupoCancelar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.GrupoCancelar.Enabled = False
        Me.GrupoCancelar.Image = CType(resources.GetObject("GrupoCancelar.Image"), System.Drawing.Image)
        Me.GrupoCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrupoCancelar.Name = "GrupoCancelar"
        Me.GrupoCancelar.Size = New System.Drawing.Size(53, 49)
        Me.GrupoCancelar.Text = "Cancelar"
        Me.GrupoCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GrupoAceptar
        '
        Me.GrupoAceptar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.GrupoAceptar.Enabled = False
        Me.GrupoAceptar.Image = CType(resources.GetObject("GrupoAceptar.Image"), System.Drawing.Image)
        Me.GrupoAceptar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrupoAceptar.Name = "GrupoAceptar"
        Me.GrupoAceptar.Size = New System.Drawing.Size(49, 49)
        Me.GrupoAceptar.Text = "Aceptar"
        Me.GrupoAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.GrupoNuevo, Me.GrupoEliminar, Me.GrupoEditar})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 258)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(404, 52)
        Me.ToolStrip4.TabIndex = 1
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 52)
        '
        'GrupoNuevo
        '
        Me.GrupoNuevo.Image = CType(resources.GetObject("GrupoNuevo.Image"), System.Drawing.Image)
        Me.GrupoNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrupoNuevo.Name = "GrupoNuevo"
        Me.GrupoNuevo.Size = New System.Drawing.Size(42, 49)
        Me.GrupoNuevo.Text = "Nuevo"
        Me.GrupoNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GrupoEliminar
        '
        Me.GrupoEliminar.Enabled = False
        Me.GrupoEliminar.Image = CType(resources.GetObject("GrupoEliminar.Image"), System.Drawing.Image)
        Me.GrupoEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrupoEliminar.Name = "GrupoEliminar"
        Me.GrupoEliminar.Size = New System.Drawing.Size(47, 49)
        Me.GrupoEliminar.Text = "Eliminar"
        Me.GrupoEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GrupoEditar
        '
        Me.GrupoEditar.Enabled = False
        Me.GrupoEditar.Image = CType(resources.GetObject("GrupoEditar.Image"), System.Drawing.Image)
        Me.GrupoEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrupoEditar.Name = "GrupoEditar"
        Me.GrupoEditar.Size = New System.Drawing.Size(39, 49)
        Me.GrupoEditar.Text = "Editar"
        Me.GrupoEditar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox2, 3)
        Me.GroupBox2.Controls.Add(Me.ComboConfig)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(251, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(370, 41)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Configuración"
        '
        'ComboConfig
        '
        Me.ComboConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboConfig.FormattingEnabled = True
        Me.ComboConfig.Location = New System.Drawing.Point(3, 17)
        Me.ComboConfig.Name = "ComboConfig"
        Me.ComboConfig.Size = New System.Drawing.Size(364, 21)
        Me.ComboConfig.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox1, 2)
        Me.GroupBox1.Controls.Add(Me.ComboPanel)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(242, 41)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Panel"
        '
        'ComboPanel
        '
        Me.ComboPanel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboPanel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboPanel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPanel.FormattingEnabled = True
        Me.ComboPanel.Location = New System.Drawing.Point(3, 17)
        Me.ComboPanel.Name = "ComboPanel"
        Me.ComboPanel.Size = New System.Drawing.Size(236, 21)
        Me.ComboPanel.Sorted = True
        Me.ComboPanel.TabIndex = 1
        '
        'configuracionesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 395)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "configuracionesForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Configuraciones"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabOpciones.ResumeLayout(False)
        Me.TabPageConfig.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.DataSecciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPageGrupos.ResumeLayout(False)
        Me.MiTableLayoutPanel1.ResumeLayout(False)
        Me.MiTableLayoutPanel1.PerformLayout()
        CType(Me.DataGruposSecciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As SyriRa.miTableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Imprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ok As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Copiar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Baja As System.Windows.Forms.ToolStripButton
    Friend WithEvents Editar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboPanel As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboConfig As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel2 As SyriRa.miTableLayoutPanel
    Friend WithEvents TextFiltro As System.Windows.Forms.TextBox
    Friend WithEvents DataSecciones As System.Windows.Forms.DataGridView
    Friend WithEvents TabOpciones As SyriRa.miTabControl
    Friend WithEvents TabPageConfig As System.Windows.Forms.TabPage
    Friend WithEvents TabPageGrupos As System.Windows.Forms.TabPage
    Friend WithEvents MiTableLayoutPanel1 As SyriRa.miTableLayoutPanel
    Friend WithEvents DataGruposSecciones As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents GrupoCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GrupoAceptar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrupoNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents GrupoEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GrupoEditar As System.Windows.Forms.ToolStripButton
End Class
End Namespace
