Namespace SyriRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class abonadosForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(abonadosForm))
        Me.TableLayoutPanel1 = New SyriRa.miTableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Imprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cancelar = New System.Windows.Forms.ToolStripButton()
        Me.Ok = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabAbonado = New SyriRa.miTabControl()
        Me.TabDatos = New SyriRa.miTabPage()
        Me.TableDatos = New SyriRa.miTableLayoutPanel()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextIdAbonado = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboPanel = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ComboConfiguracion = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextNombre = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextApellido = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.TextDepto = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextPiso = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TextNumero = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextCalle = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.TextCP = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ComboProvincia = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TextLocalidad = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextTel2 = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.TextTel1 = New System.Windows.Forms.TextBox()
        Me.TabContactos = New SyriRa.miTabPage()
        Me.TableLayoutPanel2 = New SyriRa.miTableLayoutPanel()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.TextContacto1 = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.TextContacto2 = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.TextContacto3 = New System.Windows.Forms.TextBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.ComboRelacion1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.ComboRelacion2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.ComboRelacion3 = New System.Windows.Forms.ComboBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.TextTelefono3 = New System.Windows.Forms.TextBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.TextTelefono2 = New System.Windows.Forms.TextBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.TextTelefono1 = New System.Windows.Forms.TextBox()
        Me.TabObservaciones = New SyriRa.miTabPage()
        Me.TextObservaciones = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Buscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Alta = New System.Windows.Forms.ToolStripButton()
        Me.Baja = New System.Windows.Forms.ToolStripButton()
        Me.Editar = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabAbonado.SuspendLayout()
        Me.TabDatos.SuspendLayout()
        Me.TableDatos.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabContactos.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.TabObservaciones.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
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
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(624, 395)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip2, 2)
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Imprimir, Me.ToolStripSeparator3, Me.Cancelar, Me.Ok})
        Me.ToolStrip2.Location = New System.Drawing.Point(372, 343)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(252, 52)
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
        'GroupBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox1, 5)
        Me.GroupBox1.Controls.Add(Me.TabAbonado)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(618, 337)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Abonado"
        '
        'TabAbonado
        '
        Me.TabAbonado.Controls.Add(Me.TabDatos)
        Me.TabAbonado.Controls.Add(Me.TabContactos)
        Me.TabAbonado.Controls.Add(Me.TabObservaciones)
        Me.TabAbonado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabAbonado.Location = New System.Drawing.Point(3, 17)
        Me.TabAbonado.Name = "TabAbonado"
        Me.TabAbonado.SelectedIndex = 0
        Me.TabAbonado.Size = New System.Drawing.Size(612, 317)
        Me.TabAbonado.TabIndex = 0
        '
        'TabDatos
        '
        Me.TabDatos.Controls.Add(Me.TableDatos)
        Me.TabDatos.Location = New System.Drawing.Point(4, 22)
        Me.TabDatos.Name = "TabDatos"
        Me.TabDatos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDatos.Size = New System.Drawing.Size(604, 291)
        Me.TabDatos.TabIndex = 0
        Me.TabDatos.Text = "Datos"
        Me.TabDatos.UseVisualStyleBackColor = True
        '
        'TableDatos
        '
        Me.TableDatos.AutoSize = True
        Me.TableDatos.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.ColumnCount = 6
        Me.TableDatos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableDatos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableDatos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableDatos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableDatos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableDatos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableDatos.Controls.Add(Me.GroupBox25, 1, 0)
        Me.TableDatos.Controls.Add(Me.GroupBox2, 0, 0)
        Me.TableDatos.Controls.Add(Me.GroupBox3, 2, 0)
        Me.TableDatos.Controls.Add(Me.GroupBox5, 4, 0)
        Me.TableDatos.Controls.Add(Me.GroupBox6, 3, 1)
        Me.TableDatos.Controls.Add(Me.GroupBox7, 0, 1)
        Me.TableDatos.Controls.Add(Me.GroupBox11, 5, 2)
        Me.TableDatos.Controls.Add(Me.GroupBox10, 4, 2)
        Me.TableDatos.Controls.Add(Me.GroupBox9, 3, 2)
        Me.TableDatos.Controls.Add(Me.GroupBox8, 0, 2)
        Me.TableDatos.Controls.Add(Me.GroupBox14, 5, 3)
        Me.TableDatos.Controls.Add(Me.GroupBox13, 3, 3)
        Me.TableDatos.Controls.Add(Me.GroupBox12, 0, 3)
        Me.TableDatos.Controls.Add(Me.GroupBox4, 3, 4)
        Me.TableDatos.Controls.Add(Me.GroupBox15, 0, 4)
        Me.TableDatos.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableDatos.Location = New System.Drawing.Point(3, 3)
        Me.TableDatos.Name = "TableDatos"
        Me.TableDatos.RowCount = 5
        Me.TableDatos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableDatos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableDatos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableDatos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableDatos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableDatos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableDatos.Size = New System.Drawing.Size(598, 235)
        Me.TableDatos.TabIndex = 0
        '
        'GroupBox25
        '
        Me.GroupBox25.AutoSize = True
        Me.GroupBox25.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox25.Controls.Add(Me.TextCodigo)
        Me.GroupBox25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox25.Location = New System.Drawing.Point(102, 3)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(93, 41)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Código U/D"
        '
        'TextCodigo
        '
        Me.TextCodigo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextCodigo.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextCodigo.Location = New System.Drawing.Point(3, 17)
        Me.TextCodigo.MaxLength = 4
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.ReadOnly = True
        Me.TextCodigo.Size = New System.Drawing.Size(87, 21)
        Me.TextCodigo.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.TextIdAbonado)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(93, 41)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ID Abonado"
        '
        'TextIdAbonado
        '
        Me.TextIdAbonado.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextIdAbonado.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextIdAbonado.Location = New System.Drawing.Point(3, 17)
        Me.TextIdAbonado.Name = "TextIdAbonado"
        Me.TextIdAbonado.ReadOnly = True
        Me.TextIdAbonado.Size = New System.Drawing.Size(87, 21)
        Me.TextIdAbonado.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox3, 2)
        Me.GroupBox3.Controls.Add(Me.ComboPanel)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(201, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Panel"
        '
        'ComboPanel
        '
        Me.ComboPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboPanel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPanel.Enabled = False
        Me.ComboPanel.FormattingEnabled = True
        Me.ComboPanel.Location = New System.Drawing.Point(3, 17)
        Me.ComboPanel.Name = "ComboPanel"
        Me.ComboPanel.Size = New System.Drawing.Size(186, 21)
        Me.ComboPanel.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.AutoSize = True
        Me.GroupBox5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox5, 2)
        Me.GroupBox5.Controls.Add(Me.ComboConfiguracion)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(399, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(196, 41)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Configuración"
        '
        'ComboConfiguracion
        '
        Me.ComboConfiguracion.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboConfiguracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboConfiguracion.Enabled = False
        Me.ComboConfiguracion.FormattingEnabled = True
        Me.ComboConfiguracion.Location = New System.Drawing.Point(3, 17)
        Me.ComboConfiguracion.Name = "ComboConfiguracion"
        Me.ComboConfiguracion.Size = New System.Drawing.Size(190, 21)
        Me.ComboConfiguracion.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.AutoSize = True
        Me.GroupBox6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox6, 3)
        Me.GroupBox6.Controls.Add(Me.TextNombre)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(300, 50)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(295, 41)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Nombre"
        '
        'TextNombre
        '
        Me.TextNombre.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextNombre.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextNombre.Location = New System.Drawing.Point(3, 17)
        Me.TextNombre.Name = "TextNombre"
        Me.TextNombre.ReadOnly = True
        Me.TextNombre.Size = New System.Drawing.Size(289, 21)
        Me.TextNombre.TabIndex = 1
        '
        'GroupBox7
        '
        Me.GroupBox7.AutoSize = True
        Me.GroupBox7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox7, 3)
        Me.GroupBox7.Controls.Add(Me.TextApellido)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(3, 50)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(291, 41)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Apellido"
        '
        'TextApellido
        '
        Me.TextApellido.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextApellido.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextApellido.Location = New System.Drawing.Point(3, 17)
        Me.TextApellido.Name = "TextApellido"
        Me.TextApellido.ReadOnly = True
        Me.TextApellido.Size = New System.Drawing.Size(285, 21)
        Me.TextApellido.TabIndex = 1
        '
        'GroupBox11
        '
        Me.GroupBox11.AutoSize = True
        Me.GroupBox11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox11.Controls.Add(Me.TextDepto)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox11.Location = New System.Drawing.Point(498, 97)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(97, 41)
        Me.GroupBox11.TabIndex = 9
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Depto."
        '
        'TextDepto
        '
        Me.TextDepto.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextDepto.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextDepto.Location = New System.Drawing.Point(3, 17)
        Me.TextDepto.Name = "TextDepto"
        Me.TextDepto.ReadOnly = True
        Me.TextDepto.Size = New System.Drawing.Size(91, 21)
        Me.TextDepto.TabIndex = 1
        '
        'GroupBox10
        '
        Me.GroupBox10.AutoSize = True
        Me.GroupBox10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox10.Controls.Add(Me.TextPiso)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Location = New System.Drawing.Point(399, 97)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(93, 41)
        Me.GroupBox10.TabIndex = 8
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Piso"
        '
        'TextPiso
        '
        Me.TextPiso.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextPiso.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextPiso.Location = New System.Drawing.Point(3, 17)
        Me.TextPiso.Name = "TextPiso"
        Me.TextPiso.ReadOnly = True
        Me.TextPiso.Size = New System.Drawing.Size(87, 21)
        Me.TextPiso.TabIndex = 1
        '
        'GroupBox9
        '
        Me.GroupBox9.AutoSize = True
        Me.GroupBox9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox9.Controls.Add(Me.TextNumero)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(300, 97)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(93, 41)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Número"
        '
        'TextNumero
        '
        Me.TextNumero.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextNumero.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextNumero.Location = New System.Drawing.Point(3, 17)
        Me.TextNumero.Name = "TextNumero"
        Me.TextNumero.ReadOnly = True
        Me.TextNumero.Size = New System.Drawing.Size(87, 21)
        Me.TextNumero.TabIndex = 1
        '
        'GroupBox8
        '
        Me.GroupBox8.AutoSize = True
        Me.GroupBox8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox8, 3)
        Me.GroupBox8.Controls.Add(Me.TextCalle)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(3, 97)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(291, 41)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Calle"
        '
        'TextCalle
        '
        Me.TextCalle.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextCalle.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextCalle.Location = New System.Drawing.Point(3, 17)
        Me.TextCalle.Name = "TextCalle"
        Me.TextCalle.ReadOnly = True
        Me.TextCalle.Size = New System.Drawing.Size(285, 21)
        Me.TextCalle.TabIndex = 1
        '
        'GroupBox14
        '
        Me.GroupBox14.AutoSize = True
        Me.GroupBox14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox14.Controls.Add(Me.TextCP)
        Me.GroupBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox14.Location = New System.Drawing.Point(498, 144)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(97, 41)
        Me.GroupBox14.TabIndex = 12
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "C.P."
        '
        'TextCP
        '
        Me.TextCP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextCP.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextCP.Location = New System.Drawing.Point(3, 17)
        Me.TextCP.Name = "TextCP"
        Me.TextCP.ReadOnly = True
        Me.TextCP.Size = New System.Drawing.Size(91, 21)
        Me.TextCP.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.AutoSize = True
        Me.GroupBox13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox13, 2)
        Me.GroupBox13.Controls.Add(Me.ComboProvincia)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox13.Location = New System.Drawing.Point(300, 144)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox13.TabIndex = 11
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Provincia"
        '
        'ComboProvincia
        '
        Me.ComboProvincia.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProvincia.Enabled = False
        Me.ComboProvincia.FormattingEnabled = True
        Me.ComboProvincia.Location = New System.Drawing.Point(3, 17)
        Me.ComboProvincia.Name = "ComboProvincia"
        Me.ComboProvincia.Size = New System.Drawing.Size(186, 21)
        Me.ComboProvincia.Sorted = True
        Me.ComboProvincia.TabIndex = 1
        '
        'GroupBox12
        '
        Me.GroupBox12.AutoSize = True
        Me.GroupBox12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox12, 3)
        Me.GroupBox12.Controls.Add(Me.TextLocalidad)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Location = New System.Drawing.Point(3, 144)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(291, 41)
        Me.GroupBox12.TabIndex = 10
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Localidad"
        '
        'TextLocalidad
        '
        Me.TextLocalidad.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextLocalidad.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextLocalidad.Location = New System.Drawing.Point(3, 17)
        Me.TextLocalidad.Name = "TextLocalidad"
        Me.TextLocalidad.ReadOnly = True
        Me.TextLocalidad.Size = New System.Drawing.Size(285, 21)
        Me.TextLocalidad.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.AutoSize = True
        Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox4, 3)
        Me.GroupBox4.Controls.Add(Me.TextTel2)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(300, 191)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(295, 41)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Teléfono 2"
        '
        'TextTel2
        '
        Me.TextTel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextTel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextTel2.Location = New System.Drawing.Point(3, 17)
        Me.TextTel2.Name = "TextTel2"
        Me.TextTel2.ReadOnly = True
        Me.TextTel2.Size = New System.Drawing.Size(289, 21)
        Me.TextTel2.TabIndex = 1
        '
        'GroupBox15
        '
        Me.GroupBox15.AutoSize = True
        Me.GroupBox15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableDatos.SetColumnSpan(Me.GroupBox15, 3)
        Me.GroupBox15.Controls.Add(Me.TextTel1)
        Me.GroupBox15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox15.Location = New System.Drawing.Point(3, 191)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(291, 41)
        Me.GroupBox15.TabIndex = 13
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Teléfono 1"
        '
        'TextTel1
        '
        Me.TextTel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextTel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextTel1.Location = New System.Drawing.Point(3, 17)
        Me.TextTel1.Name = "TextTel1"
        Me.TextTel1.ReadOnly = True
        Me.TextTel1.Size = New System.Drawing.Size(285, 21)
        Me.TextTel1.TabIndex = 1
        '
        'TabContactos
        '
        Me.TabContactos.Controls.Add(Me.TableLayoutPanel2)
        Me.TabContactos.Location = New System.Drawing.Point(4, 22)
        Me.TabContactos.Name = "TabContactos"
        Me.TabContactos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabContactos.Size = New System.Drawing.Size(604, 292)
        Me.TabContactos.TabIndex = 2
        Me.TabContactos.Text = "Contactos"
        Me.TabContactos.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox17, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox16, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox18, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox19, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox20, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox21, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox22, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox23, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox24, 4, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(598, 141)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'GroupBox17
        '
        Me.GroupBox17.AutoSize = True
        Me.GroupBox17.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox17, 2)
        Me.GroupBox17.Controls.Add(Me.TextContacto1)
        Me.GroupBox17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox17.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox17.TabIndex = 1
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Contacto 1"
        '
        'TextContacto1
        '
        Me.TextContacto1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextContacto1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextContacto1.Location = New System.Drawing.Point(3, 17)
        Me.TextContacto1.Name = "TextContacto1"
        Me.TextContacto1.ReadOnly = True
        Me.TextContacto1.Size = New System.Drawing.Size(186, 21)
        Me.TextContacto1.TabIndex = 1
        '
        'GroupBox16
        '
        Me.GroupBox16.AutoSize = True
        Me.GroupBox16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox16, 2)
        Me.GroupBox16.Controls.Add(Me.TextContacto2)
        Me.GroupBox16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox16.Location = New System.Drawing.Point(3, 50)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox16.TabIndex = 4
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Contacto 2"
        '
        'TextContacto2
        '
        Me.TextContacto2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextContacto2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextContacto2.Location = New System.Drawing.Point(3, 17)
        Me.TextContacto2.Name = "TextContacto2"
        Me.TextContacto2.ReadOnly = True
        Me.TextContacto2.Size = New System.Drawing.Size(186, 21)
        Me.TextContacto2.TabIndex = 1
        '
        'GroupBox18
        '
        Me.GroupBox18.AutoSize = True
        Me.GroupBox18.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox18, 2)
        Me.GroupBox18.Controls.Add(Me.TextContacto3)
        Me.GroupBox18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox18.Location = New System.Drawing.Point(3, 97)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox18.TabIndex = 7
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Contacto 3"
        '
        'TextContacto3
        '
        Me.TextContacto3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextContacto3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextContacto3.Location = New System.Drawing.Point(3, 17)
        Me.TextContacto3.Name = "TextContacto3"
        Me.TextContacto3.ReadOnly = True
        Me.TextContacto3.Size = New System.Drawing.Size(186, 21)
        Me.TextContacto3.TabIndex = 1
        '
        'GroupBox19
        '
        Me.GroupBox19.AutoSize = True
        Me.GroupBox19.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox19, 2)
        Me.GroupBox19.Controls.Add(Me.ComboRelacion1)
        Me.GroupBox19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox19.Location = New System.Drawing.Point(201, 3)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox19.TabIndex = 2
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Relación"
        '
        'ComboRelacion1
        '
        Me.ComboRelacion1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboRelacion1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRelacion1.Enabled = False
        Me.ComboRelacion1.FormattingEnabled = True
        Me.ComboRelacion1.Location = New System.Drawing.Point(3, 17)
        Me.ComboRelacion1.Name = "ComboRelacion1"
        Me.ComboRelacion1.Size = New System.Drawing.Size(186, 21)
        Me.ComboRelacion1.Sorted = True
        Me.ComboRelacion1.TabIndex = 1
        '
        'GroupBox20
        '
        Me.GroupBox20.AutoSize = True
        Me.GroupBox20.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox20, 2)
        Me.GroupBox20.Controls.Add(Me.ComboRelacion2)
        Me.GroupBox20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox20.Location = New System.Drawing.Point(201, 50)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox20.TabIndex = 5
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Relación"
        '
        'ComboRelacion2
        '
        Me.ComboRelacion2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboRelacion2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRelacion2.Enabled = False
        Me.ComboRelacion2.FormattingEnabled = True
        Me.ComboRelacion2.Location = New System.Drawing.Point(3, 17)
        Me.ComboRelacion2.Name = "ComboRelacion2"
        Me.ComboRelacion2.Size = New System.Drawing.Size(186, 21)
        Me.ComboRelacion2.Sorted = True
        Me.ComboRelacion2.TabIndex = 1
        '
        'GroupBox21
        '
        Me.GroupBox21.AutoSize = True
        Me.GroupBox21.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox21, 2)
        Me.GroupBox21.Controls.Add(Me.ComboRelacion3)
        Me.GroupBox21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox21.Location = New System.Drawing.Point(201, 97)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(192, 41)
        Me.GroupBox21.TabIndex = 8
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Relación"
        '
        'ComboRelacion3
        '
        Me.ComboRelacion3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboRelacion3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRelacion3.Enabled = False
        Me.ComboRelacion3.FormattingEnabled = True
        Me.ComboRelacion3.Location = New System.Drawing.Point(3, 17)
        Me.ComboRelacion3.Name = "ComboRelacion3"
        Me.ComboRelacion3.Size = New System.Drawing.Size(186, 21)
        Me.ComboRelacion3.Sorted = True
        Me.ComboRelacion3.TabIndex = 1
        '
        'GroupBox22
        '
        Me.GroupBox22.AutoSize = True
        Me.GroupBox22.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox22, 2)
        Me.GroupBox22.Controls.Add(Me.TextTelefono3)
        Me.GroupBox22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox22.Location = New System.Drawing.Point(399, 97)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(196, 41)
        Me.GroupBox22.TabIndex = 9
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Teléfono"
        '
        'TextTelefono3
        '
        Me.TextTelefono3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextTelefono3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextTelefono3.Location = New System.Drawing.Point(3, 17)
        Me.TextTelefono3.Name = "TextTelefono3"
        Me.TextTelefono3.ReadOnly = True
        Me.TextTelefono3.Size = New System.Drawing.Size(190, 21)
        Me.TextTelefono3.TabIndex = 1
        '
        'GroupBox23
        '
        Me.GroupBox23.AutoSize = True
        Me.GroupBox23.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox23, 2)
        Me.GroupBox23.Controls.Add(Me.TextTelefono2)
        Me.GroupBox23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox23.Location = New System.Drawing.Point(399, 50)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(196, 41)
        Me.GroupBox23.TabIndex = 6
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Teléfono"
        '
        'TextTelefono2
        '
        Me.TextTelefono2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextTelefono2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextTelefono2.Location = New System.Drawing.Point(3, 17)
        Me.TextTelefono2.Name = "TextTelefono2"
        Me.TextTelefono2.ReadOnly = True
        Me.TextTelefono2.Size = New System.Drawing.Size(190, 21)
        Me.TextTelefono2.TabIndex = 1
        '
        'GroupBox24
        '
        Me.GroupBox24.AutoSize = True
        Me.GroupBox24.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBox24, 2)
        Me.GroupBox24.Controls.Add(Me.TextTelefono1)
        Me.GroupBox24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox24.Location = New System.Drawing.Point(399, 3)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(196, 41)
        Me.GroupBox24.TabIndex = 3
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Teléfono"
        '
        'TextTelefono1
        '
        Me.TextTelefono1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextTelefono1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextTelefono1.Location = New System.Drawing.Point(3, 17)
        Me.TextTelefono1.Name = "TextTelefono1"
        Me.TextTelefono1.ReadOnly = True
        Me.TextTelefono1.Size = New System.Drawing.Size(190, 21)
        Me.TextTelefono1.TabIndex = 1
        '
        'TabObservaciones
        '
        Me.TabObservaciones.Controls.Add(Me.TextObservaciones)
        Me.TabObservaciones.Location = New System.Drawing.Point(4, 22)
        Me.TabObservaciones.Name = "TabObservaciones"
        Me.TabObservaciones.Padding = New System.Windows.Forms.Padding(3)
        Me.TabObservaciones.Size = New System.Drawing.Size(604, 292)
        Me.TabObservaciones.TabIndex = 1
        Me.TabObservaciones.Text = "Observaciones"
        Me.TabObservaciones.UseVisualStyleBackColor = True
        '
        'TextObservaciones
        '
        Me.TextObservaciones.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextObservaciones.Location = New System.Drawing.Point(3, 3)
        Me.TextObservaciones.Multiline = True
        Me.TextObservaciones.Name = "TextObservaciones"
        Me.TextObservaciones.ReadOnly = True
        Me.TextObservaciones.Size = New System.Drawing.Size(598, 286)
        Me.TextObservaciones.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip1, 3)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.Buscar, Me.ToolStripSeparator1, Me.Alta, Me.Baja, Me.Editar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 343)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(372, 52)
        Me.ToolStrip1.TabIndex = 1
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'Buscar
        '
        Me.Buscar.Image = CType(resources.GetObject("Buscar.Image"), System.Drawing.Image)
        Me.Buscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Buscar.Name = "Buscar"
        Me.Buscar.Size = New System.Drawing.Size(43, 49)
        Me.Buscar.Text = "Buscar"
        Me.Buscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'Alta
        '
        Me.Alta.Image = CType(resources.GetObject("Alta.Image"), System.Drawing.Image)
        Me.Alta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Alta.Name = "Alta"
        Me.Alta.Size = New System.Drawing.Size(36, 49)
        Me.Alta.Text = "Alta"
        Me.Alta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Baja
        '
        Me.Baja.Enabled = False
        Me.Baja.Image = CType(resources.GetObject("Baja.Image"), System.Drawing.Image)
        Me.Baja.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Baja.Name = "Baja"
        Me.Baja.Size = New System.Drawing.Size(36, 49)
        Me.Baja.Text = "Baja"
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
        'abonadosForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 395)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "abonadosForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Abonados"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabAbonado.ResumeLayout(False)
        Me.TabDatos.ResumeLayout(False)
        Me.TabDatos.PerformLayout()
        Me.TableDatos.ResumeLayout(False)
        Me.TableDatos.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TabContactos.ResumeLayout(False)
        Me.TabContactos.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.TabObservaciones.ResumeLayout(False)
        Me.TabObservaciones.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As SyriRa.miTableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Cancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ok As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Alta As System.Windows.Forms.ToolStripButton
    Friend WithEvents Baja As System.Windows.Forms.ToolStripButton
    Friend WithEvents Editar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabAbonado As SyriRa.miTabControl
    Friend WithEvents TabDatos As SyriRa.miTabPage
    Friend WithEvents TabContactos As SyriRa.miTabPage
    Friend WithEvents TabObservaciones As SyriRa.miTabPage
    Friend WithEvents TableDatos As SyriRa.miTableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents TextObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As SyriRa.miTableLayoutPanel
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents TextIdAbonado As System.Windows.Forms.TextBox
    Friend WithEvents ComboPanel As System.Windows.Forms.ComboBox
    Friend WithEvents ComboConfiguracion As System.Windows.Forms.ComboBox
    Friend WithEvents TextNombre As System.Windows.Forms.TextBox
    Friend WithEvents TextApellido As System.Windows.Forms.TextBox
    Friend WithEvents TextDepto As System.Windows.Forms.TextBox
    Friend WithEvents TextPiso As System.Windows.Forms.TextBox
    Friend WithEvents TextNumero As System.Windows.Forms.TextBox
    Friend WithEvents TextCalle As System.Windows.Forms.TextBox
    Friend WithEvents TextCP As System.Windows.Forms.TextBox
    Friend WithEvents ComboProvincia As System.Windows.Forms.ComboBox
    Friend WithEvents TextLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents TextTel2 As System.Windows.Forms.TextBox
    Friend WithEvents TextTel1 As System.Windows.Forms.TextBox
    Friend WithEvents TextContacto1 As System.Windows.Forms.TextBox
    Friend WithEvents TextContacto2 As System.Windows.Forms.TextBox
    Friend WithEvents TextContacto3 As System.Windows.Forms.TextBox
    Friend WithEvents TextTelefono3 As System.Windows.Forms.TextBox
    Friend WithEvents TextTelefono2 As System.Windows.Forms.TextBox
    Friend WithEvents TextTelefono1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboRelacion1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboRelacion2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboRelacion3 As System.Windows.Forms.ComboBox
    Friend WithEvents Imprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Buscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
End Class
End Namespace
