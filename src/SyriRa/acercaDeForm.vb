Option Strict On
Option Explicit On

Namespace SyriRa
Public Class acercaDeForm
    Private Sub acercaDeForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Initialize all of the text displayed on the About Box.
        Me.LabelSoftware.Text = Application.ProductName
        Me.LabelVersion.Text = "Versión " & System.Windows.Forms.Application.ProductVersion.ToString
        Me.LabelCopyright.Text = COPYRIGHT & vbCrLf & "Todos los derechos reservados."

        ' center window
        Me.Left = CType((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Size.Width) / 2, Integer)
        ' Dividing with "/" gives a Double, so CType rounds halves to even: a height of 1040 with
        ' a 301-pixel form gives 369.5, which becomes 370.
        Me.Top = CType((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Size.Height) / 2, Integer)
    End Sub
End Class
End Namespace
