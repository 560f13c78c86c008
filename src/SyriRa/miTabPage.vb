' A TabPage that paints itself entirely in WM_PAINT with double buffering, which reduces flicker
' on redraw.
Imports System.Windows
Namespace SyriRa
Public Class miTabPage
   Inherits TabPage
   Public Sub New()
      Me.SetStyle(ControlStyles.UserPaint, True)
      Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
      Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
      Me.UpdateStyles()
   End Sub
End Class
End Namespace
