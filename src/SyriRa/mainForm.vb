Imports System.ComponentModel

Namespace SyriRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field here is WithEvents, so handlers elsewhere in this partial class can bind
    ''' with a Handles clause, and assigning a new control to the field moves those handlers to it.
    ''' ZonaViolada8 is declared apart from ZonaViolada9 through ZonaViolada16 below.
    ''' </summary>
    Friend WithEvents ZonaViolada8 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ZonaExcluida1 through ZonaExcluida8 run in sequence here, and the series continues with
    ''' ZonaExcluida9 through ZonaExcluida16 further down, sixteen PictureBox fields in all.
    ''' </summary>
    Friend WithEvents ZonaExcluida1 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida2 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida3 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida4 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida5 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida6 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida7 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida8 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' PGM1 through PGM8 are eight PictureBox fields told apart only by their numeric suffix.
    ''' </summary>
    Friend WithEvents PGM1 As System.Windows.Forms.PictureBox
    Friend WithEvents PGM2 As System.Windows.Forms.PictureBox
    Friend WithEvents PGM3 As System.Windows.Forms.PictureBox
    Friend WithEvents PGM4 As System.Windows.Forms.PictureBox
    Friend WithEvents PGM5 As System.Windows.Forms.PictureBox
    Friend WithEvents PGM6 As System.Windows.Forms.PictureBox
    Friend WithEvents PGM7 As System.Windows.Forms.PictureBox
    Friend WithEvents PGM8 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Particion1 through Particion4 are four more PictureBox fields; like every field here they
    ''' hold Nothing until a control is assigned.
    ''' </summary>
    Friend WithEvents Particion1 As System.Windows.Forms.PictureBox
    Friend WithEvents Particion2 As System.Windows.Forms.PictureBox
    Friend WithEvents Particion3 As System.Windows.Forms.PictureBox
    Friend WithEvents Particion4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' MemoriaViolada9 through MemoriaViolada16 start at nine, matching the numbering of
    ''' ZonaViolada9 through ZonaViolada16 that follows.
    ''' </summary>
    Friend WithEvents MemoriaViolada9 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada10 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada11 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada12 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada13 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada14 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada15 As System.Windows.Forms.PictureBox
    Friend WithEvents MemoriaViolada16 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada9 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada10 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada11 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada12 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada13 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada14 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada15 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaViolada16 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida9 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida10 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida11 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida12 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida13 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida14 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida15 As System.Windows.Forms.PictureBox
    Friend WithEvents ZonaExcluida16 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Renaming any of these label fields breaks any Handles clause that names it, since the clause
    ''' refers to the field directly.
    ''' </summary>
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TableLayoutPanel4 is typed as the project's own SyriRa.miTableLayoutPanel, so members that
    ''' only that class adds are reachable through this field without a cast.
    ''' </summary>
    Friend WithEvents TableLayoutPanel4 As SyriRa.miTableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' ProgramarExclusion1 through ProgramarExclusion5 are five PictureBox fields, fewer than the
    ''' sixteen ZonaExcluida fields.
    ''' </summary>
    Friend WithEvents ProgramarExclusion1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion2 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion3 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion4 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramarExclusion5 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' From here on, types are written without the System.Windows.Forms prefix used above, so they
    ''' depend on a project-level import of that namespace, where the ToolStrip item types live.
    ''' </summary>
    Friend WithEvents ImportarBaseDeDatosToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' ToolStripStatusLabel is a ToolStripItem, not a Control, so these labels can't go in a
    ''' Controls collection and are reached through a ToolStrip's Items.
    ''' </summary>
    Friend WithEvents LabelErrorComunicacion As ToolStripStatusLabel
    Friend WithEvents LabelTx As ToolStripStatusLabel
    Friend WithEvents LabelRx As ToolStripStatusLabel
    Friend WithEvents LabelFill As ToolStripStatusLabel
    ''' <summary>
    ''' Timer is named without a namespace, and this file imports only System.ComponentModel, which
    ''' has no Timer. The type therefore comes from the project-level imports. Importing
    ''' System.Threading or System.Timers here would make the name ambiguous and break the build.
    ''' </summary>
    Friend WithEvents TimerTx As Timer
    ''' <summary>
    ''' TimerRx is a separate instance of the same Timer type as TimerTx, so its events fire
    ''' independently of TimerTx.
    ''' </summary>
    Friend WithEvents TimerRx As Timer
    ''' <summary>
    ''' Because BotonComandoUDP is WithEvents, a Handles clause on its Click event runs that handler
    ''' when the button is pressed.
    ''' </summary>
    Friend WithEvents BotonComandoUDP As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator

    ''' <summary>
    ''' These fields are not WithEvents, so Handles clauses can't attach to them, and their events
    ''' need AddHandler. bSourceEventos is Public while the others are Private, so it is the only
    ''' one of the three that code outside this form can reach.
    ''' </summary>
    Private bSourceSecciones As BindingSource
    Public bSourceEventos As BindingSource
    ''' <summary>
    ''' loaded is a plain Private Boolean, not WithEvents, and reads False until code assigns it,
    ''' because Visual Basic gives fields their default value.
    ''' </summary>
    Private loaded As Boolean
End Class
End Namespace
