Namespace SyriRa
Partial Class mainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.Menu1 = New System.Windows.Forms.MenuStrip()
        Me.MenuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAbonados = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuConfiguraciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUsuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.Status1 = New System.Windows.Forms.StatusStrip()
        Me.LoginState = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusComunicacion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelComandos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelFill = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelErrorComunicacion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelTx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelRx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripAbonados = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripConfig = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripUsuarios = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLog = New System.Windows.Forms.ToolStripButton()
        Me.ToolSecundario = New System.Windows.Forms.ToolStrip()
        Me.BotonConectar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BotonTeclado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BotonComandoUDP = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageConexion = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TimerTx = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRx = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New SyriRa.miTabControl()
        Me.TabPage1 = New SyriRa.miTabPage()
        Me.PanelPanel = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New SyriRa.miTableLayoutPanel()
        Me.GroupParametros = New System.Windows.Forms.GroupBox()
        Me.MiTableLayoutPanel4 = New SyriRa.miTableLayoutPanel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ComboModoEnlace = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ComboEnlace = New System.Windows.Forms.ComboBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.MiTableLayoutPanel5 = New SyriRa.miTableLayoutPanel()
        Me.PictureRefresh = New System.Windows.Forms.PictureBox()
        Me.ComboComm = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.NumericUDP = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New SyriRa.miTableLayoutPanel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextPanel = New System.Windows.Forms.TextBox()
        Me.BuscarAbonado = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextAbonado = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextTelefono = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextConfig = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabPanel = New SyriRa.miTabControl()
        Me.TabPageMonitor = New SyriRa.miTabPage()
        Me.TablePanel = New SyriRa.miTableLayoutPanel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.MiTableLayoutPanel3 = New SyriRa.miTableLayoutPanel()
        Me.BotonPanico = New System.Windows.Forms.Button()
        Me.BotonArmar = New System.Windows.Forms.Button()
        Me.BotonDesarmar = New System.Windows.Forms.Button()
        Me.ComboArmar = New System.Windows.Forms.ComboBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.MiTableLayoutPanel2 = New SyriRa.miTableLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel_DelayEntrada = New System.Windows.Forms.PictureBox()
        Me.Panel_ArmadoModoPresente = New System.Windows.Forms.PictureBox()
        Me.Panel_SinDelayEntrada = New System.Windows.Forms.PictureBox()
        Me.Panel_Sirena = New System.Windows.Forms.PictureBox()
        Me.Panel_Armado = New System.Windows.Forms.PictureBox()
        Me.Panel_Autoarmando = New System.Windows.Forms.PictureBox()
        Me.Panel_Fallas = New System.Windows.Forms.PictureBox()
        Me.Panel_Sistema = New System.Windows.Forms.PictureBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel_DelaySalida = New System.Windows.Forms.PictureBox()
        Me.Panel_Listo = New System.Windows.Forms.PictureBox()
        Me.MiTableLayoutPanel1 = New SyriRa.miTableLayoutPanel()
        Me.LabelHora = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.botonLeerHora = New System.Windows.Forms.Button()
        Me.botonEscribirHora = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New SyriRa.miTableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ProgramarExclusion1 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion2 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion3 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion4 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion5 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion6 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion7 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion8 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM1 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM2 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM3 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM4 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM5 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM6 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM7 = New System.Windows.Forms.PictureBox()
        Me.ProgramarPGM8 = New System.Windows.Forms.PictureBox()
        Me.ProgramarParticion1 = New System.Windows.Forms.PictureBox()
        Me.ProgramarParticion2 = New System.Windows.Forms.PictureBox()
        Me.ProgramarParticion3 = New System.Windows.Forms.PictureBox()
        Me.ProgramarParticion4 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion9 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion10 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion11 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion12 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion13 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion14 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion15 = New System.Windows.Forms.PictureBox()
        Me.ProgramarExclusion16 = New System.Windows.Forms.PictureBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New SyriRa.miTableLayoutPanel()
        Me.Falla14 = New System.Windows.Forms.PictureBox()
        Me.Falla12 = New System.Windows.Forms.PictureBox()
        Me.Falla9 = New System.Windows.Forms.PictureBox()
        Me.Falla10 = New System.Windows.Forms.PictureBox()
        Me.Falla11 = New System.Windows.Forms.PictureBox()
        Me.Falla13 = New System.Windows.Forms.PictureBox()
        Me.Falla16 = New System.Windows.Forms.PictureBox()
        Me.Falla15 = New System.Windows.Forms.PictureBox()
        Me.Falla1 = New System.Windows.Forms.PictureBox()
        Me.Falla5 = New System.Windows.Forms.PictureBox()
        Me.Falla2 = New System.Windows.Forms.PictureBox()
        Me.Falla8 = New System.Windows.Forms.PictureBox()
        Me.Falla7 = New System.Windows.Forms.PictureBox()
        Me.Falla6 = New System.Windows.Forms.PictureBox()
        Me.Falla3 = New System.Windows.Forms.PictureBox()
        Me.Falla4 = New System.Windows.Forms.PictureBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MemoriaViolada1 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada2 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada3 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada4 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada5 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada6 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada7 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada8 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada1 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada2 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada3 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada4 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada5 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada6 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada7 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada8 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida1 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida2 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida3 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida4 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida5 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida6 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida7 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida8 = New System.Windows.Forms.PictureBox()
        Me.PGM1 = New System.Windows.Forms.PictureBox()
        Me.PGM2 = New System.Windows.Forms.PictureBox()
        Me.PGM3 = New System.Windows.Forms.PictureBox()
        Me.PGM4 = New System.Windows.Forms.PictureBox()
        Me.PGM5 = New System.Windows.Forms.PictureBox()
        Me.PGM6 = New System.Windows.Forms.PictureBox()
        Me.PGM7 = New System.Windows.Forms.PictureBox()
        Me.PGM8 = New System.Windows.Forms.PictureBox()
        Me.Particion1 = New System.Windows.Forms.PictureBox()
        Me.Particion2 = New System.Windows.Forms.PictureBox()
        Me.Particion3 = New System.Windows.Forms.PictureBox()
        Me.Particion4 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada9 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada9 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada10 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada11 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada12 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada13 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada14 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada15 = New System.Windows.Forms.PictureBox()
        Me.MemoriaViolada16 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada10 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada11 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada12 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada13 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada14 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada15 = New System.Windows.Forms.PictureBox()
        Me.ZonaViolada16 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida9 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida10 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida11 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida12 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida13 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida14 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida15 = New System.Windows.Forms.PictureBox()
        Me.ZonaExcluida16 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TabPageSecciones = New SyriRa.miTabPage()
        Me.TableLayoutPanel5 = New SyriRa.miTableLayoutPanel()
        Me.DataSecciones = New System.Windows.Forms.DataGridView()
        Me.TextFiltro = New System.Windows.Forms.TextBox()
        Me.ToolSecciones = New System.Windows.Forms.ToolStrip()
        Me.LeerTodo = New System.Windows.Forms.ToolStripButton()
        Me.EscribirTodo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LeerSeleccionado = New System.Windows.Forms.ToolStripButton()
        Me.EscribirSeleccionado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BotonGruposSecciones = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPageEventos = New SyriRa.miTabPage()
        Me.MiTableLayoutPanel6 = New SyriRa.miTableLayoutPanel()
        Me.DataEventos = New System.Windows.Forms.DataGridView()
        Me.ToolEventos = New System.Windows.Forms.ToolStrip()
        Me.LeerEventos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgressIO = New System.Windows.Forms.ProgressBar()
        Me.PictureCancel = New System.Windows.Forms.PictureBox()
        Me.Menu1.SuspendLayout()
        Me.Status1.SuspendLayout()
        Me.ToolStripMain.SuspendLayout()
        Me.ToolSecundario.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelPanel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupParametros.SuspendLayout()
        Me.MiTableLayoutPanel4.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.MiTableLayoutPanel5.SuspendLayout()
        CType(Me.PictureRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.NumericUDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPanel.SuspendLayout()
        Me.TabPageMonitor.SuspendLayout()
        Me.TablePanel.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.MiTableLayoutPanel3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.MiTableLayoutPanel2.SuspendLayout()
        CType(Me.Panel_DelayEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_ArmadoModoPresente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_SinDelayEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_Sirena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_Armado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_Autoarmando, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_Fallas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_Sistema, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_DelaySalida, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_Listo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiTableLayoutPanel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.ProgramarExclusion1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarPGM8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarParticion1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarParticion2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarParticion3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarParticion4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramarExclusion16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Falla14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Falla4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGM8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Particion1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Particion2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Particion3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Particion4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoriaViolada16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaViolada16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZonaExcluida16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSecciones.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DataSecciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolSecciones.SuspendLayout()
        Me.TabPageEventos.SuspendLayout()
        Me.MiTableLayoutPanel6.SuspendLayout()
        CType(Me.DataEventos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolEventos.SuspendLayout()
        CType(Me.PictureCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Menu1
        '
        Me.Menu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuArchivo, Me.MenuAbonados, Me.MenuConfiguraciones, Me.MenuUsuarios, Me.MenuLog, Me.MenuAcercaDe})
        Me.Menu1.Location = New System.Drawing.Point(0, 0)
        Me.Menu1.Name = "Menu1"
        Me.Menu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Menu1.Size = New System.Drawing.Size(1174, 24)
        Me.Menu1.TabIndex = 0
        Me.Menu1.Text = "MenuStrip1"
        '
        'MenuArchivo
        '
        Me.MenuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarBaseDeDatosToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.MenuArchivo.Name = "MenuArchivo"
        Me.MenuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.MenuArchivo.Text = "Archivo"
        '
        'ImportarBaseDeDatosToolStripMenuItem
        '
        Me.ImportarBaseDeDatosToolStripMenuItem.Name = "ImportarBaseDeDatosToolStripMenuItem"
        Me.ImportarBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ImportarBaseDeDatosToolStripMenuItem.Text = "Importar base de datos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'MenuAbonados
        '
        Me.MenuAbonados.Name = "MenuAbonados"
        Me.MenuAbonados.Size = New System.Drawing.Size(67, 20)
        Me.MenuAbonados.Text = "Abonados"
        '
        'MenuConfiguraciones
        '
        Me.MenuConfiguraciones.Name = "MenuConfiguraciones"
        Me.MenuConfiguraciones.Size = New System.Drawing.Size(96, 20)
        Me.MenuConfiguraciones.Text = "Configuraciones"
        '
        'MenuUsuarios
        '
        Me.MenuUsuarios.Name = "MenuUsuarios"
        Me.MenuUsuarios.Size = New System.Drawing.Size(60, 20)
        Me.MenuUsuarios.Text = "Usuarios"
        '
        'MenuLog
        '
        Me.MenuLog.Name = "MenuLog"
        Me.MenuLog.Size = New System.Drawing.Size(36, 20)
        Me.MenuLog.Text = "Log"
        Me.MenuLog.Visible = False
        '
        'MenuAcercaDe
        '
        Me.MenuAcercaDe.Name = "MenuAcercaDe"
        Me.MenuAcercaDe.Size = New System.Drawing.Size(79, 20)
        Me.MenuAcercaDe.Text = "Acerca de..."
        '
        'Status1
        '
        Me.Status1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginState, Me.StatusComunicacion, Me.LabelComandos, Me.LabelFill, Me.LabelErrorComunicacion, Me.LabelTx, Me.LabelRx})
        Me.Status1.Location = New System.Drawing.Point(0, 626)
        Me.Status1.Name = "Status1"
        Me.Status1.Size = New System.Drawing.Size(1174, 22)
        Me.Status1.TabIndex = 1
        Me.Status1.Text = "StatusStrip1"
        '
        'LoginState
        '
        Me.LoginState.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.LoginState.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.LoginState.Name = "LoginState"
        Me.LoginState.Size = New System.Drawing.Size(99, 17)
        Me.LoginState.Text = "Esperando login..."
        '
        'StatusComunicacion
        '
        Me.StatusComunicacion.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusComunicacion.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusComunicacion.Name = "StatusComunicacion"
        Me.StatusComunicacion.Size = New System.Drawing.Size(102, 17)
        Me.StatusComunicacion.Text = "Sin comunicaciones"
        '
        'LabelComandos
        '
        Me.LabelComandos.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.LabelComandos.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.LabelComandos.Name = "LabelComandos"
        Me.LabelComandos.Size = New System.Drawing.Size(4, 17)
        '
        'LabelFill
        '
        Me.LabelFill.Name = "LabelFill"
        Me.LabelFill.Size = New System.Drawing.Size(911, 17)
        Me.LabelFill.Spring = True
        '
        'LabelErrorComunicacion
        '
        Me.LabelErrorComunicacion.BackColor = System.Drawing.Color.Red
        Me.LabelErrorComunicacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelErrorComunicacion.ForeColor = System.Drawing.Color.White
        Me.LabelErrorComunicacion.Name = "LabelErrorComunicacion"
        Me.LabelErrorComunicacion.Size = New System.Drawing.Size(132, 17)
        Me.LabelErrorComunicacion.Text = "Error de comunicación"
        Me.LabelErrorComunicacion.Visible = False
        '
        'LabelTx
        '
        Me.LabelTx.BackColor = System.Drawing.Color.Black
        Me.LabelTx.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTx.ForeColor = System.Drawing.Color.White
        Me.LabelTx.Name = "LabelTx"
        Me.LabelTx.Size = New System.Drawing.Size(21, 17)
        Me.LabelTx.Text = "TX"
        '
        'LabelRx
        '
        Me.LabelRx.BackColor = System.Drawing.Color.Black
        Me.LabelRx.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRx.ForeColor = System.Drawing.Color.White
        Me.LabelRx.Name = "LabelRx"
        Me.LabelRx.Size = New System.Drawing.Size(22, 17)
        Me.LabelRx.Text = "RX"
        '
        'ToolStripMain
        '
        Me.ToolStripMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStripMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripAbonados, Me.ToolStripConfig, Me.ToolStripUsuarios, Me.ToolStripLog})
        Me.ToolStripMain.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripMain.Name = "ToolStripMain"
        Me.ToolStripMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripMain.Size = New System.Drawing.Size(110, 602)
        Me.ToolStripMain.TabIndex = 2
        Me.ToolStripMain.Text = "ToolStrip1"
        '
        'ToolStripAbonados
        '
        Me.ToolStripAbonados.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripAbonados.Image = CType(resources.GetObject("ToolStripAbonados.Image"), System.Drawing.Image)
        Me.ToolStripAbonados.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripAbonados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripAbonados.Name = "ToolStripAbonados"
        Me.ToolStripAbonados.Size = New System.Drawing.Size(107, 90)
        Me.ToolStripAbonados.Text = "Abonados"
        Me.ToolStripAbonados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripConfig
        '
        Me.ToolStripConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripConfig.Image = CType(resources.GetObject("ToolStripConfig.Image"), System.Drawing.Image)
        Me.ToolStripConfig.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripConfig.Name = "ToolStripConfig"
        Me.ToolStripConfig.Size = New System.Drawing.Size(107, 90)
        Me.ToolStripConfig.Text = "Configuraciones"
        Me.ToolStripConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripUsuarios
        '
        Me.ToolStripUsuarios.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripUsuarios.Image = CType(resources.GetObject("ToolStripUsuarios.Image"), System.Drawing.Image)
        Me.ToolStripUsuarios.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripUsuarios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripUsuarios.Name = "ToolStripUsuarios"
        Me.ToolStripUsuarios.Size = New System.Drawing.Size(107, 90)
        Me.ToolStripUsuarios.Text = "Usuarios"
        Me.ToolStripUsuarios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripLog
        '
        Me.ToolStripLog.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLog.Image = CType(resources.GetObject("ToolStripLog.Image"), System.Drawing.Image)
        Me.ToolStripLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLog.Name = "ToolStripLog"
        Me.ToolStripLog.Size = New System.Drawing.Size(107, 90)
        Me.ToolStripLog.Text = "Log"
        Me.ToolStripLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripLog.Visible = False
        '
        'ToolSecundario
        '
        Me.ToolSecundario.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolSecundario.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolSecundario.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BotonConectar, Me.ToolStripSeparator2, Me.BotonTeclado, Me.ToolStripSeparator6, Me.BotonComandoUDP, Me.ToolStripSeparator8})
        Me.ToolSecundario.Location = New System.Drawing.Point(110, 24)
        Me.ToolSecundario.Name = "ToolSecundario"
        Me.ToolSecundario.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolSecundario.Size = New System.Drawing.Size(1064, 52)
        Me.ToolSecundario.TabIndex = 1
        Me.ToolSecundario.Text = "ToolStrip1"
        '
        'BotonConectar
        '
        Me.BotonConectar.AutoSize = False
        Me.BotonConectar.Image = CType(resources.GetObject("BotonConectar.Image"), System.Drawing.Image)
        Me.BotonConectar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BotonConectar.Name = "BotonConectar"
        Me.BotonConectar.Size = New System.Drawing.Size(100, 49)
        Me.BotonConectar.Text = "Conectar"
        Me.BotonConectar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'BotonTeclado
        '
        Me.BotonTeclado.AutoSize = False
        Me.BotonTeclado.Enabled = False
        Me.BotonTeclado.Image = CType(resources.GetObject("BotonTeclado.Image"), System.Drawing.Image)
        Me.BotonTeclado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BotonTeclado.Name = "BotonTeclado"
        Me.BotonTeclado.Size = New System.Drawing.Size(100, 49)
        Me.BotonTeclado.Text = "Simular teclado"
        Me.BotonTeclado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 52)
        '
        'BotonComandoUDP
        '
        Me.BotonComandoUDP.Enabled = False
        Me.BotonComandoUDP.Image = CType(resources.GetObject("BotonComandoUDP.Image"), System.Drawing.Image)
        Me.BotonComandoUDP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BotonComandoUDP.Name = "BotonComandoUDP"
        Me.BotonComandoUDP.Size = New System.Drawing.Size(115, 49)
        Me.BotonComandoUDP.Text = "Pedido de enlace UDP"
        Me.BotonComandoUDP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 52)
        '
        'ImageConexion
        '
        Me.ImageConexion.ImageStream = CType(resources.GetObject("ImageConexion.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageConexion.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageConexion.Images.SetKeyName(0, "desconectar")
        Me.ImageConexion.Images.SetKeyName(1, "conectar")
        '
        'ImageTabs
        '
        Me.ImageTabs.ImageStream = CType(resources.GetObject("ImageTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageTabs.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageTabs.Images.SetKeyName(0, "Panel 72.png")
        Me.ImageTabs.Images.SetKeyName(1, "Configuraciones 72.png")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(110, 76)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(1064, 550)
        Me.Panel1.TabIndex = 3
        '
        'TimerTx
        '
        Me.TimerTx.Interval = 500
        '
        'TimerRx
        '
        Me.TimerRx.Interval = 500
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1050, 536)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPage1.Controls.Add(Me.PanelPanel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1042, 510)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Panel"
        '
        'PanelPanel
        '
        Me.PanelPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PanelPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelPanel.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPanel.Location = New System.Drawing.Point(3, 3)
        Me.PanelPanel.Name = "PanelPanel"
        Me.PanelPanel.Size = New System.Drawing.Size(1036, 504)
        Me.PanelPanel.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.GroupParametros, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressIO, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureCancel, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1032, 500)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupParametros
        '
        Me.GroupParametros.AutoSize = True
        Me.GroupParametros.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupParametros, 2)
        Me.GroupParametros.Controls.Add(Me.MiTableLayoutPanel4)
        Me.GroupParametros.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupParametros.Location = New System.Drawing.Point(524, 3)
        Me.GroupParametros.Name = "GroupParametros"
        Me.GroupParametros.Size = New System.Drawing.Size(505, 126)
        Me.GroupParametros.TabIndex = 6
        Me.GroupParametros.TabStop = False
        Me.GroupParametros.Text = "Comunicación"
        '
        'MiTableLayoutPanel4
        '
        Me.MiTableLayoutPanel4.AutoSize = True
        Me.MiTableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MiTableLayoutPanel4.ColumnCount = 2
        Me.MiTableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MiTableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MiTableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MiTableLayoutPanel4.Controls.Add(Me.GroupBox10, 0, 1)
        Me.MiTableLayoutPanel4.Controls.Add(Me.GroupBox12, 0, 0)
        Me.MiTableLayoutPanel4.Controls.Add(Me.GroupBox13, 1, 0)
        Me.MiTableLayoutPanel4.Controls.Add(Me.GroupBox14, 1, 1)
        Me.MiTableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MiTableLayoutPanel4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MiTableLayoutPanel4.Location = New System.Drawing.Point(3, 17)
        Me.MiTableLayoutPanel4.Name = "MiTableLayoutPanel4"
        Me.MiTableLayoutPanel4.RowCount = 2
        Me.MiTableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel4.Size = New System.Drawing.Size(499, 106)
        Me.MiTableLayoutPanel4.TabIndex = 3
        '
        'GroupBox10
        '
        Me.GroupBox10.AutoSize = True
        Me.GroupBox10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox10.Controls.Add(Me.ComboModoEnlace)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox10.Location = New System.Drawing.Point(3, 56)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox10.Size = New System.Drawing.Size(243, 47)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Modo de enlace"
        '
        'ComboModoEnlace
        '
        Me.ComboModoEnlace.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboModoEnlace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboModoEnlace.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboModoEnlace.FormattingEnabled = True
        Me.ComboModoEnlace.Location = New System.Drawing.Point(6, 20)
        Me.ComboModoEnlace.Name = "ComboModoEnlace"
        Me.ComboModoEnlace.Size = New System.Drawing.Size(231, 21)
        Me.ComboModoEnlace.TabIndex = 6
        Me.ComboModoEnlace.TabStop = False
        '
        'GroupBox12
        '
        Me.GroupBox12.AutoSize = True
        Me.GroupBox12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox12.Controls.Add(Me.ComboEnlace)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox12.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox12.Size = New System.Drawing.Size(243, 47)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Tipo de enlace"
        '
        'ComboEnlace
        '
        Me.ComboEnlace.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboEnlace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEnlace.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboEnlace.FormattingEnabled = True
        Me.ComboEnlace.Location = New System.Drawing.Point(6, 20)
        Me.ComboEnlace.Name = "ComboEnlace"
        Me.ComboEnlace.Size = New System.Drawing.Size(231, 21)
        Me.ComboEnlace.TabIndex = 6
        Me.ComboEnlace.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.AutoSize = True
        Me.GroupBox13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox13.Controls.Add(Me.MiTableLayoutPanel5)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox13.Location = New System.Drawing.Point(252, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(244, 47)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Puerto serie (COM)"
        '
        'MiTableLayoutPanel5
        '
        Me.MiTableLayoutPanel5.AutoSize = True
        Me.MiTableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MiTableLayoutPanel5.ColumnCount = 2
        Me.MiTableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MiTableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MiTableLayoutPanel5.Controls.Add(Me.PictureRefresh, 1, 0)
        Me.MiTableLayoutPanel5.Controls.Add(Me.ComboComm, 0, 0)
        Me.MiTableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.MiTableLayoutPanel5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MiTableLayoutPanel5.Location = New System.Drawing.Point(3, 17)
        Me.MiTableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.MiTableLayoutPanel5.Name = "MiTableLayoutPanel5"
        Me.MiTableLayoutPanel5.RowCount = 1
        Me.MiTableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MiTableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.MiTableLayoutPanel5.Size = New System.Drawing.Size(238, 27)
        Me.MiTableLayoutPanel5.TabIndex = 7
        '
        'PictureRefresh
        '
        Me.PictureRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureRefresh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureRefresh.Image = CType(resources.GetObject("PictureRefresh.Image"), System.Drawing.Image)
        Me.PictureRefresh.Location = New System.Drawing.Point(222, 0)
        Me.PictureRefresh.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureRefresh.MinimumSize = New System.Drawing.Size(16, 16)
        Me.PictureRefresh.Name = "PictureRefresh"
        Me.PictureRefresh.Size = New System.Drawing.Size(16, 27)
        Me.PictureRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureRefresh.TabIndex = 59
        Me.PictureRefresh.TabStop = False
        '
        'ComboComm
        '
        Me.ComboComm.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboComm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboComm.FormattingEnabled = True
        Me.ComboComm.Location = New System.Drawing.Point(3, 3)
        Me.ComboComm.Name = "ComboComm"
        Me.ComboComm.Size = New System.Drawing.Size(216, 21)
        Me.ComboComm.Sorted = True
        Me.ComboComm.TabIndex = 6
        Me.ComboComm.TabStop = False
        '
        'GroupBox14
        '
        Me.GroupBox14.AutoSize = True
        Me.GroupBox14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox14.Controls.Add(Me.NumericUDP)
        Me.GroupBox14.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox14.Location = New System.Drawing.Point(252, 56)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox14.Size = New System.Drawing.Size(244, 47)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Puerto IP"
        '
        'NumericUDP
        '
        Me.NumericUDP.Dock = System.Windows.Forms.DockStyle.Top
        Me.NumericUDP.Location = New System.Drawing.Point(6, 20)
        Me.NumericUDP.Maximum = New Decimal(New Integer() {8999, 0, 0, 0})
        Me.NumericUDP.Minimum = New Decimal(New Integer() {8000, 0, 0, 0})
        Me.NumericUDP.Name = "NumericUDP"
        Me.NumericUDP.Size = New System.Drawing.Size(232, 21)
        Me.NumericUDP.TabIndex = 6
        Me.NumericUDP.TabStop = False
        Me.NumericUDP.Value = New Decimal(New Integer() {8000, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(515, 126)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Abonado"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        InitializeComponentMonitor()
        InitializeComponentProgramarYFallas()
        InitializeComponentZonas()
        InitializeComponentSeccionesEventos()
    End Sub
End Class
End Namespace
