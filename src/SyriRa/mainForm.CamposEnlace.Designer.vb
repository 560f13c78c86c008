Namespace SyriRa
Partial Class mainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel_SinDelayEntrada As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Sirena As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Armado As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Autoarmando As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Fallas As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Sistema As System.Windows.Forms.PictureBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Panel_DelaySalida As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Listo As System.Windows.Forms.PictureBox
    Friend WithEvents Falla14 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla12 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla9 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla10 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla11 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla13 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla16 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla15 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla1 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla5 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla2 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla8 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla7 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla6 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla3 As System.Windows.Forms.PictureBox
    Friend WithEvents Falla4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents MiTableLayoutPanel3 As miTableLayoutPanel
    Friend WithEvents BotonPanico As System.Windows.Forms.Button
    Friend WithEvents BotonArmar As System.Windows.Forms.Button
    Friend WithEvents BotonDesarmar As System.Windows.Forms.Button
    Friend WithEvents ComboArmar As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProgressIO As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupParametros As System.Windows.Forms.GroupBox
    Friend WithEvents MiTableLayoutPanel4 As miTableLayoutPanel
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboEnlace As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUDP As System.Windows.Forms.NumericUpDown
    Friend WithEvents MiTableLayoutPanel5 As miTableLayoutPanel
    Friend WithEvents ComboComm As System.Windows.Forms.ComboBox
    Friend WithEvents PictureRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboModoEnlace As System.Windows.Forms.ComboBox
    Friend WithEvents ToolSecciones As System.Windows.Forms.ToolStrip
    Friend WithEvents LeerTodo As System.Windows.Forms.ToolStripButton
    Friend WithEvents EscribirTodo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LeerSeleccionado As System.Windows.Forms.ToolStripButton
    Friend WithEvents EscribirSeleccionado As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MiTableLayoutPanel6 As miTableLayoutPanel
    Friend WithEvents DataEventos As System.Windows.Forms.DataGridView
    Friend WithEvents ToolEventos As System.Windows.Forms.ToolStrip
    Friend WithEvents LeerEventos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureCancel As System.Windows.Forms.PictureBox
    Friend WithEvents BotonTeclado As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BotonGruposSecciones As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
