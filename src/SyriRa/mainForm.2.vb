Imports System.Data.OleDb
Imports Serie
Imports serieUSB

Namespace SyriRa
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form


End Class
End Namespace
