Namespace SyriRa
Partial Class mainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProgramarExclusion6 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion7 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion8 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM2 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM3 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM4 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM5 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM6 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM7 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarPGM8 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarParticion1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarParticion2 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarParticion3 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarParticion4 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion9 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion10 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion11 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion12 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion13 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion14 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion15 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion16 As System.Windows.Forms.PictureBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As SyriRa.miTableLayoutPanel
    Friend WithEvents TextFiltro As System.Windows.Forms.TextBox
    Friend WithEvents TabPanel As SyriRa.miTabControl
    Friend WithEvents TabPageMonitor As SyriRa.miTabPage
    Friend WithEvents TabPageSecciones As SyriRa.miTabPage
    Friend WithEvents TabPageEventos As SyriRa.miTabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents MiTableLayoutPanel1 As SyriRa.miTableLayoutPanel
    Friend WithEvents LabelHora As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents botonLeerHora As System.Windows.Forms.Button
    Friend WithEvents botonEscribirHora As System.Windows.Forms.Button
    Friend WithEvents LabelComandos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataSecciones As System.Windows.Forms.DataGridView
    Friend WithEvents MiTableLayoutPanel2 As SyriRa.miTableLayoutPanel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Panel_DelayEntrada As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_ArmadoModoPresente As System.Windows.Forms.PictureBox

End Class
End Namespace
