Namespace SyriRa
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentZonas()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.MemoriaViolada1.TabIndex = 22
        Me.MemoriaViolada1.TabStop = False
        '
        'MemoriaViolada2
        '
        Me.MemoriaViolada2.BackgroundImage = CType(resources.GetObject("MemoriaViolada2.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada2.Location = New System.Drawing.Point(89, 26)
        Me.MemoriaViolada2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada2.Name = "MemoriaViolada2"
        Me.MemoriaViolada2.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada2.TabIndex = 23
        Me.MemoriaViolada2.TabStop = False
        '
        'MemoriaViolada3
        '
        Me.MemoriaViolada3.BackgroundImage = CType(resources.GetObject("MemoriaViolada3.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada3.Location = New System.Drawing.Point(112, 26)
        Me.MemoriaViolada3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada3.Name = "MemoriaViolada3"
        Me.MemoriaViolada3.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada3.TabIndex = 24
        Me.MemoriaViolada3.TabStop = False
        '
        'MemoriaViolada4
        '
        Me.MemoriaViolada4.BackgroundImage = CType(resources.GetObject("MemoriaViolada4.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada4.Location = New System.Drawing.Point(135, 26)
        Me.MemoriaViolada4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada4.Name = "MemoriaViolada4"
        Me.MemoriaViolada4.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada4.TabIndex = 25
        Me.MemoriaViolada4.TabStop = False
        '
        'MemoriaViolada5
        '
        Me.MemoriaViolada5.BackgroundImage = CType(resources.GetObject("MemoriaViolada5.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada5.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada5.Location = New System.Drawing.Point(158, 26)
        Me.MemoriaViolada5.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada5.Name = "MemoriaViolada5"
        Me.MemoriaViolada5.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada5.TabIndex = 26
        Me.MemoriaViolada5.TabStop = False
        '
        'MemoriaViolada6
        '
        Me.MemoriaViolada6.BackgroundImage = CType(resources.GetObject("MemoriaViolada6.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada6.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada6.Location = New System.Drawing.Point(181, 26)
        Me.MemoriaViolada6.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada6.Name = "MemoriaViolada6"
        Me.MemoriaViolada6.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada6.TabIndex = 27
        Me.MemoriaViolada6.TabStop = False
        '
        'MemoriaViolada7
        '
        Me.MemoriaViolada7.BackgroundImage = CType(resources.GetObject("MemoriaViolada7.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada7.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada7.Location = New System.Drawing.Point(204, 26)
        Me.MemoriaViolada7.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada7.Name = "MemoriaViolada7"
        Me.MemoriaViolada7.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada7.TabIndex = 28
        Me.MemoriaViolada7.TabStop = False
        '
        'MemoriaViolada8
        '
        Me.MemoriaViolada8.BackgroundImage = CType(resources.GetObject("MemoriaViolada8.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada8.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada8.Location = New System.Drawing.Point(227, 26)
        Me.MemoriaViolada8.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada8.Name = "MemoriaViolada8"
        Me.MemoriaViolada8.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada8.TabIndex = 29
        Me.MemoriaViolada8.TabStop = False
        '
        'ZonaViolada1
        '
        Me.ZonaViolada1.BackgroundImage = CType(resources.GetObject("ZonaViolada1.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada1.Location = New System.Drawing.Point(66, 49)
        Me.ZonaViolada1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada1.Name = "ZonaViolada1"
        Me.ZonaViolada1.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada1.TabIndex = 30
        Me.ZonaViolada1.TabStop = False
        '
        'ZonaViolada2
        '
        Me.ZonaViolada2.BackgroundImage = CType(resources.GetObject("ZonaViolada2.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada2.Location = New System.Drawing.Point(89, 49)
        Me.ZonaViolada2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada2.Name = "ZonaViolada2"
        Me.ZonaViolada2.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada2.TabIndex = 31
        Me.ZonaViolada2.TabStop = False
        '
        'ZonaViolada3
        '
        Me.ZonaViolada3.BackgroundImage = CType(resources.GetObject("ZonaViolada3.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada3.Location = New System.Drawing.Point(112, 49)
        Me.ZonaViolada3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada3.Name = "ZonaViolada3"
        Me.ZonaViolada3.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada3.TabIndex = 32
        Me.ZonaViolada3.TabStop = False
        '
        'ZonaViolada4
        '
        Me.ZonaViolada4.BackgroundImage = CType(resources.GetObject("ZonaViolada4.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada4.Location = New System.Drawing.Point(135, 49)
        Me.ZonaViolada4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada4.Name = "ZonaViolada4"
        Me.ZonaViolada4.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada4.TabIndex = 33
        Me.ZonaViolada4.TabStop = False
        '
        'ZonaViolada5
        '
        Me.ZonaViolada5.BackgroundImage = CType(resources.GetObject("ZonaViolada5.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada5.Location = New System.Drawing.Point(158, 49)
        Me.ZonaViolada5.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada5.Name = "ZonaViolada5"
        Me.ZonaViolada5.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada5.TabIndex = 34
        Me.ZonaViolada5.TabStop = False
        '
        'ZonaViolada6
        '
        Me.ZonaViolada6.BackgroundImage = CType(resources.GetObject("ZonaViolada6.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada6.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada6.Location = New System.Drawing.Point(181, 49)
        Me.ZonaViolada6.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada6.Name = "ZonaViolada6"
        Me.ZonaViolada6.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada6.TabIndex = 35
        Me.ZonaViolada6.TabStop = False
        '
        'ZonaViolada7
        '
        Me.ZonaViolada7.BackgroundImage = CType(resources.GetObject("ZonaViolada7.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada7.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada7.Location = New System.Drawing.Point(204, 49)
        Me.ZonaViolada7.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada7.Name = "ZonaViolada7"
        Me.ZonaViolada7.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada7.TabIndex = 36
        Me.ZonaViolada7.TabStop = False
        '
        'ZonaViolada8
        '
        Me.ZonaViolada8.BackgroundImage = CType(resources.GetObject("ZonaViolada8.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada8.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada8.Location = New System.Drawing.Point(227, 49)
        Me.ZonaViolada8.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada8.Name = "ZonaViolada8"
        Me.ZonaViolada8.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada8.TabIndex = 37
        Me.ZonaViolada8.TabStop = False
        '
        'ZonaExcluida1
        '
        Me.ZonaExcluida1.BackgroundImage = CType(resources.GetObject("ZonaExcluida1.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida1.Location = New System.Drawing.Point(66, 72)
        Me.ZonaExcluida1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida1.Name = "ZonaExcluida1"
        Me.ZonaExcluida1.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida1.TabIndex = 38
        Me.ZonaExcluida1.TabStop = False
        '
        'ZonaExcluida2
        '
        Me.ZonaExcluida2.BackgroundImage = CType(resources.GetObject("ZonaExcluida2.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida2.Location = New System.Drawing.Point(89, 72)
        Me.ZonaExcluida2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida2.Name = "ZonaExcluida2"
        Me.ZonaExcluida2.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida2.TabIndex = 39
        Me.ZonaExcluida2.TabStop = False
        '
        'ZonaExcluida3
        '
        Me.ZonaExcluida3.BackgroundImage = CType(resources.GetObject("ZonaExcluida3.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida3.Location = New System.Drawing.Point(112, 72)
        Me.ZonaExcluida3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida3.Name = "ZonaExcluida3"
        Me.ZonaExcluida3.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida3.TabIndex = 40
        Me.ZonaExcluida3.TabStop = False
        '
        'ZonaExcluida4
        '
        Me.ZonaExcluida4.BackgroundImage = CType(resources.GetObject("ZonaExcluida4.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida4.Location = New System.Drawing.Point(135, 72)
        Me.ZonaExcluida4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida4.Name = "ZonaExcluida4"
        Me.ZonaExcluida4.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida4.TabIndex = 41
        Me.ZonaExcluida4.TabStop = False
        '
        'ZonaExcluida5
        '
        Me.ZonaExcluida5.BackgroundImage = CType(resources.GetObject("ZonaExcluida5.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida5.Location = New System.Drawing.Point(158, 72)
        Me.ZonaExcluida5.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida5.Name = "ZonaExcluida5"
        Me.ZonaExcluida5.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida5.TabIndex = 42
        Me.ZonaExcluida5.TabStop = False
        '
        'ZonaExcluida6
        '
        Me.ZonaExcluida6.BackgroundImage = CType(resources.GetObject("ZonaExcluida6.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida6.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida6.Location = New System.Drawing.Point(181, 72)
        Me.ZonaExcluida6.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida6.Name = "ZonaExcluida6"
        Me.ZonaExcluida6.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida6.TabIndex = 43
        Me.ZonaExcluida6.TabStop = False
        '
        'ZonaExcluida7
        '
        Me.ZonaExcluida7.BackgroundImage = CType(resources.GetObject("ZonaExcluida7.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida7.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida7.Location = New System.Drawing.Point(204, 72)
        Me.ZonaExcluida7.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida7.Name = "ZonaExcluida7"
        Me.ZonaExcluida7.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida7.TabIndex = 44
        Me.ZonaExcluida7.TabStop = False
        '
        'ZonaExcluida8
        '
        Me.ZonaExcluida8.BackgroundImage = CType(resources.GetObject("ZonaExcluida8.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida8.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida8.Location = New System.Drawing.Point(227, 72)
        Me.ZonaExcluida8.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida8.Name = "ZonaExcluida8"
        Me.ZonaExcluida8.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida8.TabIndex = 45
        Me.ZonaExcluida8.TabStop = False
        '
        'PGM1
        '
        Me.PGM1.BackgroundImage = CType(resources.GetObject("PGM1.BackgroundImage"), System.Drawing.Image)
        Me.PGM1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM1.Location = New System.Drawing.Point(66, 114)
        Me.PGM1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM1.Name = "PGM1"
        Me.PGM1.Size = New System.Drawing.Size(17, 17)
        Me.PGM1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM1.TabIndex = 46
        Me.PGM1.TabStop = False
        '
        'PGM2
        '
        Me.PGM2.BackgroundImage = CType(resources.GetObject("PGM2.BackgroundImage"), System.Drawing.Image)
        Me.PGM2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM2.Location = New System.Drawing.Point(89, 114)
        Me.PGM2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM2.Name = "PGM2"
        Me.PGM2.Size = New System.Drawing.Size(17, 17)
        Me.PGM2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM2.TabIndex = 47
        Me.PGM2.TabStop = False
        '
        'PGM3
        '
        Me.PGM3.BackgroundImage = CType(resources.GetObject("PGM3.BackgroundImage"), System.Drawing.Image)
        Me.PGM3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM3.Location = New System.Drawing.Point(112, 114)
        Me.PGM3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM3.Name = "PGM3"
        Me.PGM3.Size = New System.Drawing.Size(17, 17)
        Me.PGM3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM3.TabIndex = 48
        Me.PGM3.TabStop = False
        '
        'PGM4
        '
        Me.PGM4.BackgroundImage = CType(resources.GetObject("PGM4.BackgroundImage"), System.Drawing.Image)
        Me.PGM4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM4.Location = New System.Drawing.Point(135, 114)
        Me.PGM4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM4.Name = "PGM4"
        Me.PGM4.Size = New System.Drawing.Size(17, 17)
        Me.PGM4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM4.TabIndex = 49
        Me.PGM4.TabStop = False
        '
        'PGM5
        '
        Me.PGM5.BackgroundImage = CType(resources.GetObject("PGM5.BackgroundImage"), System.Drawing.Image)
        Me.PGM5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM5.Location = New System.Drawing.Point(158, 114)
        Me.PGM5.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM5.Name = "PGM5"
        Me.PGM5.Size = New System.Drawing.Size(17, 17)
        Me.PGM5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM5.TabIndex = 50
        Me.PGM5.TabStop = False
        '
        'PGM6
        '
        Me.PGM6.BackgroundImage = CType(resources.GetObject("PGM6.BackgroundImage"), System.Drawing.Image)
        Me.PGM6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM6.Location = New System.Drawing.Point(181, 114)
        Me.PGM6.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM6.Name = "PGM6"
        Me.PGM6.Size = New System.Drawing.Size(17, 17)
        Me.PGM6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM6.TabIndex = 51
        Me.PGM6.TabStop = False
        '
        'PGM7
        '
        Me.PGM7.BackgroundImage = CType(resources.GetObject("PGM7.BackgroundImage"), System.Drawing.Image)
        Me.PGM7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM7.Location = New System.Drawing.Point(204, 114)
        Me.PGM7.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM7.Name = "PGM7"
        Me.PGM7.Size = New System.Drawing.Size(17, 17)
        Me.PGM7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM7.TabIndex = 52
        Me.PGM7.TabStop = False
        '
        'PGM8
        '
        Me.PGM8.BackgroundImage = CType(resources.GetObject("PGM8.BackgroundImage"), System.Drawing.Image)
        Me.PGM8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PGM8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PGM8.Location = New System.Drawing.Point(227, 114)
        Me.PGM8.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PGM8.Name = "PGM8"
        Me.PGM8.Size = New System.Drawing.Size(17, 17)
        Me.PGM8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PGM8.TabIndex = 53
        Me.PGM8.TabStop = False
        '
        'Particion1
        '
        Me.Particion1.BackgroundImage = CType(resources.GetObject("Particion1.BackgroundImage"), System.Drawing.Image)
        Me.Particion1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Particion1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Particion1.Location = New System.Drawing.Point(66, 137)
        Me.Particion1.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Particion1.Name = "Particion1"
        Me.Particion1.Size = New System.Drawing.Size(17, 17)
        Me.Particion1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Particion1.TabIndex = 54
        Me.Particion1.TabStop = False
        '
        'Particion2
        '
        Me.Particion2.BackgroundImage = CType(resources.GetObject("Particion2.BackgroundImage"), System.Drawing.Image)
        Me.Particion2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Particion2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Particion2.Location = New System.Drawing.Point(89, 137)
        Me.Particion2.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Particion2.Name = "Particion2"
        Me.Particion2.Size = New System.Drawing.Size(17, 17)
        Me.Particion2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Particion2.TabIndex = 55
        Me.Particion2.TabStop = False
        '
        'Particion3
        '
        Me.Particion3.BackgroundImage = CType(resources.GetObject("Particion3.BackgroundImage"), System.Drawing.Image)
        Me.Particion3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Particion3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Particion3.Location = New System.Drawing.Point(112, 137)
        Me.Particion3.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Particion3.Name = "Particion3"
        Me.Particion3.Size = New System.Drawing.Size(17, 17)
        Me.Particion3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Particion3.TabIndex = 56
        Me.Particion3.TabStop = False
        '
        'Particion4
        '
        Me.Particion4.BackgroundImage = CType(resources.GetObject("Particion4.BackgroundImage"), System.Drawing.Image)
        Me.Particion4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Particion4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Particion4.Location = New System.Drawing.Point(135, 137)
        Me.Particion4.MinimumSize = New System.Drawing.Size(16, 16)
        Me.Particion4.Name = "Particion4"
        Me.Particion4.Size = New System.Drawing.Size(17, 17)
        Me.Particion4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Particion4.TabIndex = 57
        Me.Particion4.TabStop = False
        '
        'ZonaViolada9
        '
        Me.ZonaViolada9.BackgroundImage = CType(resources.GetObject("ZonaViolada9.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada9.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada9.Location = New System.Drawing.Point(270, 49)
        Me.ZonaViolada9.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada9.Name = "ZonaViolada9"
        Me.ZonaViolada9.Size = New System.Drawing.Size(17, 17)
        Me.ZonaViolada9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada9.TabIndex = 66
        Me.ZonaViolada9.TabStop = False
        '
        'MemoriaViolada9
        '
        Me.MemoriaViolada9.BackgroundImage = CType(resources.GetObject("MemoriaViolada9.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada9.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada9.Location = New System.Drawing.Point(270, 26)
        Me.MemoriaViolada9.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada9.Name = "MemoriaViolada9"
        Me.MemoriaViolada9.Size = New System.Drawing.Size(17, 17)
        Me.MemoriaViolada9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada9.TabIndex = 59
        Me.MemoriaViolada9.TabStop = False
        '
        'MemoriaViolada10
        '
        Me.MemoriaViolada10.BackgroundImage = CType(resources.GetObject("MemoriaViolada10.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada10.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada10.Location = New System.Drawing.Point(293, 26)
        Me.MemoriaViolada10.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada10.Name = "MemoriaViolada10"
        Me.MemoriaViolada10.Size = New System.Drawing.Size(21, 17)
        Me.MemoriaViolada10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada10.TabIndex = 60
        Me.MemoriaViolada10.TabStop = False
        '
        'MemoriaViolada11
        '
        Me.MemoriaViolada11.BackgroundImage = CType(resources.GetObject("MemoriaViolada11.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada11.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada11.Location = New System.Drawing.Point(320, 26)
        Me.MemoriaViolada11.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada11.Name = "MemoriaViolada11"
        Me.MemoriaViolada11.Size = New System.Drawing.Size(21, 17)
        Me.MemoriaViolada11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada11.TabIndex = 61
        Me.MemoriaViolada11.TabStop = False
        '
        'MemoriaViolada12
        '
        Me.MemoriaViolada12.BackgroundImage = CType(resources.GetObject("MemoriaViolada12.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada12.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada12.Location = New System.Drawing.Point(347, 26)
        Me.MemoriaViolada12.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada12.Name = "MemoriaViolada12"
        Me.MemoriaViolada12.Size = New System.Drawing.Size(21, 17)
        Me.MemoriaViolada12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada12.TabIndex = 62
        Me.MemoriaViolada12.TabStop = False
        '
        'MemoriaViolada13
        '
        Me.MemoriaViolada13.BackgroundImage = CType(resources.GetObject("MemoriaViolada13.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada13.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada13.Location = New System.Drawing.Point(374, 26)
        Me.MemoriaViolada13.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada13.Name = "MemoriaViolada13"
        Me.MemoriaViolada13.Size = New System.Drawing.Size(21, 17)
        Me.MemoriaViolada13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada13.TabIndex = 63
        Me.MemoriaViolada13.TabStop = False
        '
        'MemoriaViolada14
        '
        Me.MemoriaViolada14.BackgroundImage = CType(resources.GetObject("MemoriaViolada14.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada14.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada14.Location = New System.Drawing.Point(401, 26)
        Me.MemoriaViolada14.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada14.Name = "MemoriaViolada14"
        Me.MemoriaViolada14.Size = New System.Drawing.Size(21, 17)
        Me.MemoriaViolada14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada14.TabIndex = 64
        Me.MemoriaViolada14.TabStop = False
        '
        'MemoriaViolada15
        '
        Me.MemoriaViolada15.BackgroundImage = CType(resources.GetObject("MemoriaViolada15.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MemoriaViolada15.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada15.Location = New System.Drawing.Point(428, 26)
        Me.MemoriaViolada15.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada15.Name = "MemoriaViolada15"
        Me.MemoriaViolada15.Size = New System.Drawing.Size(21, 17)
        Me.MemoriaViolada15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MemoriaViolada15.TabIndex = 65
        Me.MemoriaViolada15.TabStop = False
        '
        'MemoriaViolada16
        '
        Me.MemoriaViolada16.BackgroundImage = CType(resources.GetObject("MemoriaViolada16.BackgroundImage"), System.Drawing.Image)
        Me.MemoriaViolada16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.MemoriaViolada16.Dock = System.Windows.Forms.DockStyle.Top
        Me.MemoriaViolada16.Location = New System.Drawing.Point(455, 26)
        Me.MemoriaViolada16.MinimumSize = New System.Drawing.Size(16, 16)
        Me.MemoriaViolada16.Name = "MemoriaViolada16"
        Me.MemoriaViolada16.Size = New System.Drawing.Size(21, 17)
        Me.MemoriaViolada16.TabIndex = 58
        Me.MemoriaViolada16.TabStop = False
        '
        'ZonaViolada10
        '
        Me.ZonaViolada10.BackgroundImage = CType(resources.GetObject("ZonaViolada10.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada10.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada10.Location = New System.Drawing.Point(293, 49)
        Me.ZonaViolada10.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada10.Name = "ZonaViolada10"
        Me.ZonaViolada10.Size = New System.Drawing.Size(21, 17)
        Me.ZonaViolada10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada10.TabIndex = 67
        Me.ZonaViolada10.TabStop = False
        '
        'ZonaViolada11
        '
        Me.ZonaViolada11.BackgroundImage = CType(resources.GetObject("ZonaViolada11.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada11.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada11.Location = New System.Drawing.Point(320, 49)
        Me.ZonaViolada11.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada11.Name = "ZonaViolada11"
        Me.ZonaViolada11.Size = New System.Drawing.Size(21, 17)
        Me.ZonaViolada11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada11.TabIndex = 68
        Me.ZonaViolada11.TabStop = False
        '
        'ZonaViolada12
        '
        Me.ZonaViolada12.BackgroundImage = CType(resources.GetObject("ZonaViolada12.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada12.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada12.Location = New System.Drawing.Point(347, 49)
        Me.ZonaViolada12.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada12.Name = "ZonaViolada12"
        Me.ZonaViolada12.Size = New System.Drawing.Size(21, 17)
        Me.ZonaViolada12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada12.TabIndex = 69
        Me.ZonaViolada12.TabStop = False
        '
        'ZonaViolada13
        '
        Me.ZonaViolada13.BackgroundImage = CType(resources.GetObject("ZonaViolada13.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada13.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada13.Location = New System.Drawing.Point(374, 49)
        Me.ZonaViolada13.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada13.Name = "ZonaViolada13"
        Me.ZonaViolada13.Size = New System.Drawing.Size(21, 17)
        Me.ZonaViolada13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada13.TabIndex = 70
        Me.ZonaViolada13.TabStop = False
        '
        'ZonaViolada14
        '
        Me.ZonaViolada14.BackgroundImage = CType(resources.GetObject("ZonaViolada14.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada14.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada14.Location = New System.Drawing.Point(401, 49)
        Me.ZonaViolada14.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada14.Name = "ZonaViolada14"
        Me.ZonaViolada14.Size = New System.Drawing.Size(21, 17)
        Me.ZonaViolada14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada14.TabIndex = 71
        Me.ZonaViolada14.TabStop = False
        '
        'ZonaViolada15
        '
        Me.ZonaViolada15.BackgroundImage = CType(resources.GetObject("ZonaViolada15.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaViolada15.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada15.Location = New System.Drawing.Point(428, 49)
        Me.ZonaViolada15.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada15.Name = "ZonaViolada15"
        Me.ZonaViolada15.Size = New System.Drawing.Size(21, 17)
        Me.ZonaViolada15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaViolada15.TabIndex = 72
        Me.ZonaViolada15.TabStop = False
        '
        'ZonaViolada16
        '
        Me.ZonaViolada16.BackgroundImage = CType(resources.GetObject("ZonaViolada16.BackgroundImage"), System.Drawing.Image)
        Me.ZonaViolada16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ZonaViolada16.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaViolada16.Location = New System.Drawing.Point(455, 49)
        Me.ZonaViolada16.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaViolada16.Name = "ZonaViolada16"
        Me.ZonaViolada16.Size = New System.Drawing.Size(21, 17)
        Me.ZonaViolada16.TabIndex = 73
        Me.ZonaViolada16.TabStop = False
        '
        'ZonaExcluida9
        '
        Me.ZonaExcluida9.BackgroundImage = CType(resources.GetObject("ZonaExcluida9.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida9.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida9.Location = New System.Drawing.Point(270, 72)
        Me.ZonaExcluida9.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida9.Name = "ZonaExcluida9"
        Me.ZonaExcluida9.Size = New System.Drawing.Size(17, 16)
        Me.ZonaExcluida9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida9.TabIndex = 74
        Me.ZonaExcluida9.TabStop = False
        '
        'ZonaExcluida10
        '
        Me.ZonaExcluida10.BackgroundImage = CType(resources.GetObject("ZonaExcluida10.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida10.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida10.Location = New System.Drawing.Point(293, 72)
        Me.ZonaExcluida10.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida10.Name = "ZonaExcluida10"
        Me.ZonaExcluida10.Size = New System.Drawing.Size(21, 16)
        Me.ZonaExcluida10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida10.TabIndex = 75
        Me.ZonaExcluida10.TabStop = False
        '
        'ZonaExcluida11
        '
        Me.ZonaExcluida11.BackgroundImage = CType(resources.GetObject("ZonaExcluida11.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida11.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida11.Location = New System.Drawing.Point(320, 72)
        Me.ZonaExcluida11.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida11.Name = "ZonaExcluida11"
        Me.ZonaExcluida11.Size = New System.Drawing.Size(21, 16)
        Me.ZonaExcluida11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida11.TabIndex = 76
        Me.ZonaExcluida11.TabStop = False
        '
        'ZonaExcluida12
        '
        Me.ZonaExcluida12.BackgroundImage = CType(resources.GetObject("ZonaExcluida12.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida12.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida12.Location = New System.Drawing.Point(347, 72)
        Me.ZonaExcluida12.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida12.Name = "ZonaExcluida12"
        Me.ZonaExcluida12.Size = New System.Drawing.Size(21, 16)
        Me.ZonaExcluida12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida12.TabIndex = 77
        Me.ZonaExcluida12.TabStop = False
        '
        'ZonaExcluida13
        '
        Me.ZonaExcluida13.BackgroundImage = CType(resources.GetObject("ZonaExcluida13.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida13.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida13.Location = New System.Drawing.Point(374, 72)
        Me.ZonaExcluida13.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida13.Name = "ZonaExcluida13"
        Me.ZonaExcluida13.Size = New System.Drawing.Size(21, 16)
        Me.ZonaExcluida13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida13.TabIndex = 78
        Me.ZonaExcluida13.TabStop = False
        '
        'ZonaExcluida14
        '
        Me.ZonaExcluida14.BackgroundImage = CType(resources.GetObject("ZonaExcluida14.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida14.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida14.Location = New System.Drawing.Point(401, 72)
        Me.ZonaExcluida14.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida14.Name = "ZonaExcluida14"
        Me.ZonaExcluida14.Size = New System.Drawing.Size(21, 16)
        Me.ZonaExcluida14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida14.TabIndex = 79
        Me.ZonaExcluida14.TabStop = False
        '
        'ZonaExcluida15
        '
        Me.ZonaExcluida15.BackgroundImage = CType(resources.GetObject("ZonaExcluida15.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ZonaExcluida15.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida15.Location = New System.Drawing.Point(428, 72)
        Me.ZonaExcluida15.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida15.Name = "ZonaExcluida15"
        Me.ZonaExcluida15.Size = New System.Drawing.Size(21, 16)
        Me.ZonaExcluida15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ZonaExcluida15.TabIndex = 80
        Me.ZonaExcluida15.TabStop = False
        '
        'ZonaExcluida16
        '
        Me.ZonaExcluida16.BackgroundImage = CType(resources.GetObject("ZonaExcluida16.BackgroundImage"), System.Drawing.Image)
        Me.ZonaExcluida16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ZonaExcluida16.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZonaExcluida16.Location = New System.Drawing.Point(455, 72)
        Me.ZonaExcluida16.MinimumSize = New System.Drawing.Size(16, 16)
        Me.ZonaExcluida16.Name = "ZonaExcluida16"
        Me.ZonaExcluida16.Size = New System.Drawing.Size(21, 16)
        Me.ZonaExcluida16.TabIndex = 81
        Me.ZonaExcluida16.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(270, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 13)
        Me.Label15.TabIndex = 82
        Me.Label15.Text = "9"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoEllipsis = True
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(293, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 13)
        Me.Label16.TabIndex = 83
        Me.Label16.Text = "10"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoEllipsis = True
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Location = New System.Drawing.Point(320, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 13)
        Me.Label17.TabIndex = 84
        Me.Label17.Text = "11"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoEllipsis = True
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Location = New System.Drawing.Point(347, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 13)
        Me.Label18.TabIndex = 85
        Me.Label18.Text = "12"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoEllipsis = True
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Location = New System.Drawing.Point(374, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 86
        Me.Label19.Text = "13"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoEllipsis = True
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(401, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 13)
        Me.Label20.TabIndex = 87
        Me.Label20.Text = "14"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoEllipsis = True
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(428, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "15"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoEllipsis = True
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(455, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 13)
        Me.Label22.TabIndex = 89
        Me.Label22.Text = "16"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPageSecciones
        '
        Me.TabPageSecciones.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageSecciones.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageSecciones.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSecciones.Name = "TabPageSecciones"
        Me.TabPageSecciones.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSecciones.Size = New System.Drawing.Size(1018, 307)
        Me.TabPageSecciones.TabIndex = 1
        Me.TabPageSecciones.Text = "Secciones"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.DataSecciones, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TextFiltro, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ToolSecciones, 1, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1012, 302)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'DataSecciones
        '
        Me.DataSecciones.AllowUserToAddRows = False
        Me.DataSecciones.AllowUserToDeleteRows = False
        Me.DataSecciones.AllowUserToResizeRows = False
        Me.DataSecciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataSecciones.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataSecciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataSecciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSecciones.Location = New System.Drawing.Point(3, 30)
        Me.DataSecciones.MultiSelect = False
        Me.DataSecciones.Name = "DataSecciones"
        Me.DataSecciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataSecciones.Size = New System.Drawing.Size(896, 269)
        Me.DataSecciones.StandardTab = True
        Me.DataSecciones.TabIndex = 3
        '
        'TextFiltro
        '
        Me.TextFiltro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextFiltro.Location = New System.Drawing.Point(3, 3)
        Me.TextFiltro.Name = "TextFiltro"
        Me.TextFiltro.Size = New System.Drawing.Size(896, 21)
        Me.TextFiltro.TabIndex = 1
        '
        'ToolSecciones
        '
        Me.ToolSecciones.AutoSize = False
        Me.ToolSecciones.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ToolSecciones.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolSecciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeerTodo, Me.EscribirTodo, Me.ToolStripSeparator3, Me.LeerSeleccionado, Me.EscribirSeleccionado, Me.ToolStripSeparator4, Me.BotonGruposSecciones, Me.ToolStripSeparator7})
        Me.ToolSecciones.Location = New System.Drawing.Point(902, 27)
        Me.ToolSecciones.Name = "ToolSecciones"
    End Sub

End Class
End Namespace
