Namespace SyriRa
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentProgramarYFallas()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.ProgramarExclusion7.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion7.TabIndex = 28
        Me.ProgramarExclusion7.TabStop = False
        '
        'ProgramarExclusion8
        '
        Me.ProgramarExclusion8.BackgroundImage = CType(resources.GetObject("ProgramarExclusion8.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion8.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion8.Location = New System.Drawing.Point(227, 26)
        Me.ProgramarExclusion8.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion8.Name = "ProgramarExclusion8"
        Me.ProgramarExclusion8.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion8.TabIndex = 29
        Me.ProgramarExclusion8.TabStop = False
        '
        'ProgramarPGM1
        '
        Me.ProgramarPGM1.BackgroundImage = CType(resources.GetObject("ProgramarPGM1.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM1.Location = New System.Drawing.Point(66, 49)
        Me.ProgramarPGM1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM1.Name = "ProgramarPGM1"
        Me.ProgramarPGM1.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM1.TabIndex = 30
        Me.ProgramarPGM1.TabStop = False
        '
        'ProgramarPGM2
        '
        Me.ProgramarPGM2.BackgroundImage = CType(resources.GetObject("ProgramarPGM2.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM2.Location = New System.Drawing.Point(89, 49)
        Me.ProgramarPGM2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM2.Name = "ProgramarPGM2"
        Me.ProgramarPGM2.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM2.TabIndex = 31
        Me.ProgramarPGM2.TabStop = False
        '
        'ProgramarPGM3
        '
        Me.ProgramarPGM3.BackgroundImage = CType(resources.GetObject("ProgramarPGM3.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM3.Location = New System.Drawing.Point(112, 49)
        Me.ProgramarPGM3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM3.Name = "ProgramarPGM3"
        Me.ProgramarPGM3.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM3.TabIndex = 32
        Me.ProgramarPGM3.TabStop = False
        '
        'ProgramarPGM4
        '
        Me.ProgramarPGM4.BackgroundImage = CType(resources.GetObject("ProgramarPGM4.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM4.Location = New System.Drawing.Point(135, 49)
        Me.ProgramarPGM4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM4.Name = "ProgramarPGM4"
        Me.ProgramarPGM4.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM4.TabIndex = 33
        Me.ProgramarPGM4.TabStop = False
        '
        'ProgramarPGM5
        '
        Me.ProgramarPGM5.BackgroundImage = CType(resources.GetObject("ProgramarPGM5.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM5.Location = New System.Drawing.Point(158, 49)
        Me.ProgramarPGM5.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM5.Name = "ProgramarPGM5"
        Me.ProgramarPGM5.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM5.TabIndex = 34
        Me.ProgramarPGM5.TabStop = False
        '
        'ProgramarPGM6
        '
        Me.ProgramarPGM6.BackgroundImage = CType(resources.GetObject("ProgramarPGM6.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM6.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM6.Location = New System.Drawing.Point(181, 49)
        Me.ProgramarPGM6.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM6.Name = "ProgramarPGM6"
        Me.ProgramarPGM6.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM6.TabIndex = 35
        Me.ProgramarPGM6.TabStop = False
        '
        'ProgramarPGM7
        '
        Me.ProgramarPGM7.BackgroundImage = CType(resources.GetObject("ProgramarPGM7.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM7.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM7.Location = New System.Drawing.Point(204, 49)
        Me.ProgramarPGM7.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM7.Name = "ProgramarPGM7"
        Me.ProgramarPGM7.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM7.TabIndex = 36
        Me.ProgramarPGM7.TabStop = False
        '
        'ProgramarPGM8
        '
        Me.ProgramarPGM8.BackgroundImage = CType(resources.GetObject("ProgramarPGM8.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarPGM8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarPGM8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarPGM8.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarPGM8.Location = New System.Drawing.Point(227, 49)
        Me.ProgramarPGM8.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarPGM8.Name = "ProgramarPGM8"
        Me.ProgramarPGM8.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarPGM8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarPGM8.TabIndex = 37
        Me.ProgramarPGM8.TabStop = False
        '
        'ProgramarParticion1
        '
        Me.ProgramarParticion1.BackgroundImage = CType(resources.GetObject("ProgramarParticion1.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarParticion1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarParticion1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarParticion1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarParticion1.Location = New System.Drawing.Point(66, 72)
        Me.ProgramarParticion1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarParticion1.Name = "ProgramarParticion1"
        Me.ProgramarParticion1.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarParticion1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarParticion1.TabIndex = 38
        Me.ProgramarParticion1.TabStop = False
        '
        'ProgramarParticion2
        '
        Me.ProgramarParticion2.BackgroundImage = CType(resources.GetObject("ProgramarParticion2.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarParticion2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarParticion2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarParticion2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarParticion2.Location = New System.Drawing.Point(89, 72)
        Me.ProgramarParticion2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarParticion2.Name = "ProgramarParticion2"
        Me.ProgramarParticion2.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarParticion2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarParticion2.TabIndex = 39
        Me.ProgramarParticion2.TabStop = False
        '
        'ProgramarParticion3
        '
        Me.ProgramarParticion3.BackgroundImage = CType(resources.GetObject("ProgramarParticion3.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarParticion3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarParticion3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarParticion3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarParticion3.Location = New System.Drawing.Point(112, 72)
        Me.ProgramarParticion3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarParticion3.Name = "ProgramarParticion3"
        Me.ProgramarParticion3.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarParticion3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarParticion3.TabIndex = 40
        Me.ProgramarParticion3.TabStop = False
        '
        'ProgramarParticion4
        '
        Me.ProgramarParticion4.BackgroundImage = CType(resources.GetObject("ProgramarParticion4.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarParticion4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarParticion4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarParticion4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarParticion4.Location = New System.Drawing.Point(135, 72)
        Me.ProgramarParticion4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarParticion4.Name = "ProgramarParticion4"
        Me.ProgramarParticion4.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarParticion4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarParticion4.TabIndex = 41
        Me.ProgramarParticion4.TabStop = False
        '
        'ProgramarExclusion9
        '
        Me.ProgramarExclusion9.BackgroundImage = CType(resources.GetObject("ProgramarExclusion9.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion9.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion9.Location = New System.Drawing.Point(270, 26)
        Me.ProgramarExclusion9.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion9.Name = "ProgramarExclusion9"
        Me.ProgramarExclusion9.Size = New System.Drawing.Size(17, 17)
        Me.ProgramarExclusion9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion9.TabIndex = 59
        Me.ProgramarExclusion9.TabStop = False
        '
        'ProgramarExclusion10
        '
        Me.ProgramarExclusion10.BackgroundImage = CType(resources.GetObject("ProgramarExclusion10.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion10.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion10.Location = New System.Drawing.Point(293, 26)
        Me.ProgramarExclusion10.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion10.Name = "ProgramarExclusion10"
        Me.ProgramarExclusion10.Size = New System.Drawing.Size(21, 17)
        Me.ProgramarExclusion10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion10.TabIndex = 60
        Me.ProgramarExclusion10.TabStop = False
        '
        'ProgramarExclusion11
        '
        Me.ProgramarExclusion11.BackgroundImage = CType(resources.GetObject("ProgramarExclusion11.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion11.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion11.Location = New System.Drawing.Point(320, 26)
        Me.ProgramarExclusion11.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion11.Name = "ProgramarExclusion11"
        Me.ProgramarExclusion11.Size = New System.Drawing.Size(21, 17)
        Me.ProgramarExclusion11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion11.TabIndex = 61
        Me.ProgramarExclusion11.TabStop = False
        '
        'ProgramarExclusion12
        '
        Me.ProgramarExclusion12.BackgroundImage = CType(resources.GetObject("ProgramarExclusion12.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion12.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion12.Location = New System.Drawing.Point(347, 26)
        Me.ProgramarExclusion12.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion12.Name = "ProgramarExclusion12"
        Me.ProgramarExclusion12.Size = New System.Drawing.Size(21, 17)
        Me.ProgramarExclusion12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion12.TabIndex = 62
        Me.ProgramarExclusion12.TabStop = False
        '
        'ProgramarExclusion13
        '
        Me.ProgramarExclusion13.BackgroundImage = CType(resources.GetObject("ProgramarExclusion13.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion13.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion13.Location = New System.Drawing.Point(374, 26)
        Me.ProgramarExclusion13.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion13.Name = "ProgramarExclusion13"
        Me.ProgramarExclusion13.Size = New System.Drawing.Size(21, 17)
        Me.ProgramarExclusion13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion13.TabIndex = 63
        Me.ProgramarExclusion13.TabStop = False
        '
        'ProgramarExclusion14
        '
        Me.ProgramarExclusion14.BackgroundImage = CType(resources.GetObject("ProgramarExclusion14.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion14.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion14.Location = New System.Drawing.Point(401, 26)
        Me.ProgramarExclusion14.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion14.Name = "ProgramarExclusion14"
        Me.ProgramarExclusion14.Size = New System.Drawing.Size(21, 17)
        Me.ProgramarExclusion14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion14.TabIndex = 64
        Me.ProgramarExclusion14.TabStop = False
        '
        'ProgramarExclusion15
        '
        Me.ProgramarExclusion15.BackgroundImage = CType(resources.GetObject("ProgramarExclusion15.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgramarExclusion15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion15.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion15.Location = New System.Drawing.Point(428, 26)
        Me.ProgramarExclusion15.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion15.Name = "ProgramarExclusion15"
        Me.ProgramarExclusion15.Size = New System.Drawing.Size(21, 17)
        Me.ProgramarExclusion15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ProgramarExclusion15.TabIndex = 65
        Me.ProgramarExclusion15.TabStop = False
        '
        'ProgramarExclusion16
        '
        Me.ProgramarExclusion16.BackgroundImage = CType(resources.GetObject("ProgramarExclusion16.BackgroundImage"), System.Drawing.Image)
        Me.ProgramarExclusion16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ProgramarExclusion16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProgramarExclusion16.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgramarExclusion16.Location = New System.Drawing.Point(455, 26)
        Me.ProgramarExclusion16.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ProgramarExclusion16.Name = "ProgramarExclusion16"
        Me.ProgramarExclusion16.Size = New System.Drawing.Size(21, 17)
        Me.ProgramarExclusion16.TabIndex = 58
        Me.ProgramarExclusion16.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoEllipsis = True
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Location = New System.Drawing.Point(270, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 13)
        Me.Label35.TabIndex = 82
        Me.Label35.Text = "9"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoEllipsis = True
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Location = New System.Drawing.Point(293, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(21, 13)
        Me.Label36.TabIndex = 83
        Me.Label36.Text = "10"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoEllipsis = True
        Me.Label37.AutoSize = True
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Location = New System.Drawing.Point(320, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(21, 13)
        Me.Label37.TabIndex = 84
        Me.Label37.Text = "11"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoEllipsis = True
        Me.Label38.AutoSize = True
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Location = New System.Drawing.Point(347, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(21, 13)
        Me.Label38.TabIndex = 85
        Me.Label38.Text = "12"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoEllipsis = True
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Location = New System.Drawing.Point(374, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(21, 13)
        Me.Label39.TabIndex = 86
        Me.Label39.Text = "13"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoEllipsis = True
        Me.Label40.AutoSize = True
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.Location = New System.Drawing.Point(401, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(21, 13)
        Me.Label40.TabIndex = 87
        Me.Label40.Text = "14"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.AutoEllipsis = True
        Me.Label41.AutoSize = True
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Location = New System.Drawing.Point(428, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 13)
        Me.Label41.TabIndex = 88
        Me.Label41.Text = "15"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoEllipsis = True
        Me.Label42.AutoSize = True
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Location = New System.Drawing.Point(455, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(21, 13)
        Me.Label42.TabIndex = 89
        Me.Label42.Text = "16"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox7
        '
        Me.GroupBox7.AutoSize = True
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(485, 177)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Zonas"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 19
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Falla14, 16, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla12, 14, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla9, 11, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla10, 12, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla11, 13, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla13, 15, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla16, 18, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla15, 17, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla1, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla5, 6, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla2, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla8, 9, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla7, 8, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla6, 7, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla3, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Falla4, 5, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label53, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 9, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada1, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada2, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada3, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada4, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada5, 6, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada6, 7, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada7, 8, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada8, 9, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada1, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada2, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada3, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada4, 5, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada5, 6, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada6, 7, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada7, 8, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada8, 9, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida1, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida2, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida3, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida4, 5, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida5, 6, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida6, 7, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida7, 8, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida8, 9, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM1, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM2, 3, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM3, 4, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM4, 5, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM5, 6, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM6, 7, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM7, 8, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PGM8, 9, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Particion1, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Particion2, 3, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Particion3, 4, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Particion4, 5, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada9, 11, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada9, 11, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada10, 12, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada11, 13, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada12, 14, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada13, 15, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada14, 16, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada15, 17, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.MemoriaViolada16, 18, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada10, 12, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada11, 13, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada12, 14, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada13, 15, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada14, 16, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada15, 17, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaViolada16, 18, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida9, 11, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida10, 12, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida11, 13, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida12, 14, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida13, 15, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida14, 16, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida15, 17, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ZonaExcluida16, 18, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 11, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 12, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 13, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 14, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 15, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 16, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 17, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 18, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 9
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(479, 157)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Falla14
        '
        Me.Falla14.BackgroundImage = CType(resources.GetObject("Falla14.BackgroundImage"), System.Drawing.Image)
        Me.Falla14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla14.Location = New System.Drawing.Point(401, 92)
        Me.Falla14.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla14.Name = "Falla14"
        Me.Falla14.Size = New System.Drawing.Size(21, 16)
        Me.Falla14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla14.TabIndex = 106
        Me.Falla14.TabStop = False
        '
        'Falla12
        '
        Me.Falla12.BackgroundImage = CType(resources.GetObject("Falla12.BackgroundImage"), System.Drawing.Image)
        Me.Falla12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla12.Location = New System.Drawing.Point(347, 92)
        Me.Falla12.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla12.Name = "Falla12"
        Me.Falla12.Size = New System.Drawing.Size(21, 16)
        Me.Falla12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla12.TabIndex = 105
        Me.Falla12.TabStop = False
        '
        'Falla9
        '
        Me.Falla9.BackgroundImage = CType(resources.GetObject("Falla9.BackgroundImage"), System.Drawing.Image)
        Me.Falla9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla9.Location = New System.Drawing.Point(270, 92)
        Me.Falla9.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla9.Name = "Falla9"
        Me.Falla9.Size = New System.Drawing.Size(17, 16)
        Me.Falla9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla9.TabIndex = 104
        Me.Falla9.TabStop = False
        '
        'Falla10
        '
        Me.Falla10.BackgroundImage = CType(resources.GetObject("Falla10.BackgroundImage"), System.Drawing.Image)
        Me.Falla10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla10.Location = New System.Drawing.Point(293, 92)
        Me.Falla10.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla10.Name = "Falla10"
        Me.Falla10.Size = New System.Drawing.Size(21, 16)
        Me.Falla10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla10.TabIndex = 103
        Me.Falla10.TabStop = False
        '
        'Falla11
        '
        Me.Falla11.BackgroundImage = CType(resources.GetObject("Falla11.BackgroundImage"), System.Drawing.Image)
        Me.Falla11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla11.Location = New System.Drawing.Point(320, 92)
        Me.Falla11.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla11.Name = "Falla11"
        Me.Falla11.Size = New System.Drawing.Size(21, 16)
        Me.Falla11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla11.TabIndex = 102
        Me.Falla11.TabStop = False
        '
        'Falla13
        '
        Me.Falla13.BackgroundImage = CType(resources.GetObject("Falla13.BackgroundImage"), System.Drawing.Image)
        Me.Falla13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla13.Location = New System.Drawing.Point(374, 92)
        Me.Falla13.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla13.Name = "Falla13"
        Me.Falla13.Size = New System.Drawing.Size(21, 16)
        Me.Falla13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla13.TabIndex = 101
        Me.Falla13.TabStop = False
        '
        'Falla16
        '
        Me.Falla16.BackgroundImage = CType(resources.GetObject("Falla16.BackgroundImage"), System.Drawing.Image)
        Me.Falla16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla16.Location = New System.Drawing.Point(455, 92)
        Me.Falla16.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla16.Name = "Falla16"
        Me.Falla16.Size = New System.Drawing.Size(21, 16)
        Me.Falla16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla16.TabIndex = 100
        Me.Falla16.TabStop = False
        '
        'Falla15
        '
        Me.Falla15.BackgroundImage = CType(resources.GetObject("Falla15.BackgroundImage"), System.Drawing.Image)
        Me.Falla15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla15.Location = New System.Drawing.Point(428, 92)
        Me.Falla15.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla15.Name = "Falla15"
        Me.Falla15.Size = New System.Drawing.Size(21, 16)
        Me.Falla15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla15.TabIndex = 99
        Me.Falla15.TabStop = False
        '
        'Falla1
        '
        Me.Falla1.BackgroundImage = CType(resources.GetObject("Falla1.BackgroundImage"), System.Drawing.Image)
        Me.Falla1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla1.Location = New System.Drawing.Point(66, 92)
        Me.Falla1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla1.Name = "Falla1"
        Me.Falla1.Size = New System.Drawing.Size(17, 16)
        Me.Falla1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla1.TabIndex = 98
        Me.Falla1.TabStop = False
        '
        'Falla5
        '
        Me.Falla5.BackgroundImage = CType(resources.GetObject("Falla5.BackgroundImage"), System.Drawing.Image)
        Me.Falla5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla5.Location = New System.Drawing.Point(158, 92)
        Me.Falla5.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla5.Name = "Falla5"
        Me.Falla5.Size = New System.Drawing.Size(17, 16)
        Me.Falla5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla5.TabIndex = 97
        Me.Falla5.TabStop = False
        '
        'Falla2
        '
        Me.Falla2.BackgroundImage = CType(resources.GetObject("Falla2.BackgroundImage"), System.Drawing.Image)
        Me.Falla2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla2.Location = New System.Drawing.Point(89, 92)
        Me.Falla2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla2.Name = "Falla2"
        Me.Falla2.Size = New System.Drawing.Size(17, 16)
        Me.Falla2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla2.TabIndex = 96
        Me.Falla2.TabStop = False
        '
        'Falla8
        '
        Me.Falla8.BackgroundImage = CType(resources.GetObject("Falla8.BackgroundImage"), System.Drawing.Image)
        Me.Falla8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla8.Location = New System.Drawing.Point(227, 92)
        Me.Falla8.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla8.Name = "Falla8"
        Me.Falla8.Size = New System.Drawing.Size(17, 16)
        Me.Falla8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla8.TabIndex = 95
        Me.Falla8.TabStop = False
        '
        'Falla7
        '
        Me.Falla7.BackgroundImage = CType(resources.GetObject("Falla7.BackgroundImage"), System.Drawing.Image)
        Me.Falla7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla7.Location = New System.Drawing.Point(204, 92)
        Me.Falla7.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla7.Name = "Falla7"
        Me.Falla7.Size = New System.Drawing.Size(17, 16)
        Me.Falla7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla7.TabIndex = 94
        Me.Falla7.TabStop = False
        '
        'Falla6
        '
        Me.Falla6.BackgroundImage = CType(resources.GetObject("Falla6.BackgroundImage"), System.Drawing.Image)
        Me.Falla6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla6.Location = New System.Drawing.Point(181, 92)
        Me.Falla6.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla6.Name = "Falla6"
        Me.Falla6.Size = New System.Drawing.Size(17, 16)
        Me.Falla6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla6.TabIndex = 93
        Me.Falla6.TabStop = False
        '
        'Falla3
        '
        Me.Falla3.BackgroundImage = CType(resources.GetObject("Falla3.BackgroundImage"), System.Drawing.Image)
        Me.Falla3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla3.Location = New System.Drawing.Point(112, 92)
        Me.Falla3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla3.Name = "Falla3"
        Me.Falla3.Size = New System.Drawing.Size(17, 16)
        Me.Falla3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla3.TabIndex = 92
        Me.Falla3.TabStop = False
        '
        'Falla4
        '
        Me.Falla4.BackgroundImage = CType(resources.GetObject("Falla4.BackgroundImage"), System.Drawing.Image)
        Me.Falla4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Falla4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Falla4.Location = New System.Drawing.Point(135, 92)
        Me.Falla4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Falla4.Name = "Falla4"
        Me.Falla4.Size = New System.Drawing.Size(17, 16)
        Me.Falla4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Falla4.TabIndex = 91
        Me.Falla4.TabStop = False
        '
        'Label53
        '
        Me.Label53.AutoEllipsis = True
        Me.Label53.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label53, 2)
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.Location = New System.Drawing.Point(3, 89)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(57, 22)
        Me.Label53.TabIndex = 90
        Me.Label53.Text = "Fallas"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Memoria"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Estado"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label4, 2)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Excluida"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label5, 2)
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "PGM"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 23)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Partición"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(66, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "1"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(89, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "2"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(112, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "3"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(135, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "4"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoEllipsis = True
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(158, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "5"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoEllipsis = True
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(181, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "6"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoEllipsis = True
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(204, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "7"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoEllipsis = True
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(227, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "8"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MemoriaViolada1
        '
        Me.MemoriaViolada1.BackgroundImage = CType(resources.GetObject("MemoriaViolada1.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada1.Location = New System.Drawing.Point(66, 26)
        Me.MemoriaViolada1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada1.Name = "MemoriaViolada1"
        Me.MemoriaViolada1.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    End Sub

End Class
End Namespace
