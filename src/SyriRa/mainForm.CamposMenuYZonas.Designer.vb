Namespace SyriRa
Partial Class mainForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    Friend WithEvents Menu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Status1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginState As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripAbonados As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripUsuarios As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuAbonados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuConfiguraciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUsuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusComunicacion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolSecundario As System.Windows.Forms.ToolStrip
    Friend WithEvents BotonConectar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageConexion As System.Windows.Forms.ImageList
    Friend WithEvents ImageTabs As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As miTabControl
    Friend WithEvents TabPage1 As miTabPage
    Friend WithEvents PanelPanel As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As miTableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As miTableLayoutPanel
    Friend WithEvents BuscarAbonado As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextPanel As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextAbonado As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextTelefono As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextConfig As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TablePanel As miTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As miTableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MemoriaViolada1 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada2 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada3 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada4 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada5 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada6 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada7 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada8 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada1 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada2 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada3 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada4 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada5 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada6 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada7 As System.Windows.Forms.PictureBox

#End Region


End Class
End Namespace
