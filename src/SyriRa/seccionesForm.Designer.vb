Namespace SyriRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class seccionesForm
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(seccionesForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextNombre = New System.Windows.Forms.TextBox
        Me.DataSecciones = New System.Windows.Forms.DataGridView
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.Cancelar = New System.Windows.Forms.ToolStripButton
        Me.Aceptar = New System.Windows.Forms.ToolStripButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.DataSecciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextNombre, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataSecciones, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 1, 2)
        Me.TableLayoutPanel1.SetColumnSpan(Me.DataSecciones, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nombre"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TextNombre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextNombre.Name = "TextNombre"
        Me.TextNombre.TabIndex = 0
        Me.DataSecciones.AllowUserToAddRows = False
        Me.DataSecciones.AllowUserToDeleteRows = False
        Me.DataSecciones.AllowUserToResizeRows = False
        Me.DataSecciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataSecciones.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataSecciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataSecciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSecciones.MultiSelect = False
        Me.DataSecciones.Name = "DataSecciones"
        Me.DataSecciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataSecciones.TabIndex = 1
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cancelar, Me.Aceptar})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Cancelar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Cancelar.Image = CType(resources.GetObject("Cancelar.Image"), System.Drawing.Image)
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.Text = "Cancelar"
        Me.Cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Aceptar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Aceptar.Image = CType(resources.GetObject("Aceptar.Image"), System.Drawing.Image)
        Me.Aceptar.Name = "Aceptar"
        Me.Aceptar.Text = "Aceptar"
        Me.Aceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 381)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "seccionesForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Grupo de secciones"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.DataSecciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextNombre As System.Windows.Forms.TextBox
    Friend WithEvents DataSecciones As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Cancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Aceptar As System.Windows.Forms.ToolStripButton
End Class
End Namespace
