Namespace SyriRa
Public Class impresionAbonadoForm

    Private Sub Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aceptar.Click
        ' At least one of the three checkboxes must be ticked; otherwise the user is warned and
        ' DialogResult is reset to None so the dialog stays open for another choice.
        If (Me.CheckDatos.Checked = False And Me.CheckEventos.Checked = False And Me.CheckConfiguracion.Checked = False) Then
            MsgBox("Debe seleccionar algo para imprimir!", MsgBoxStyle.Exclamation, "Error")
            Me.DialogResult = Windows.Forms.DialogResult.None
        Else
            ' Sections are appended in a fixed order (data, events, configuration) and then
            ' printed together as one job titled "Abonado".
            Dim str1 As New List(Of printerString)

            If Me.CheckDatos.Checked Then
                str1.AddRange(imprimirDatosAbonado())
            End If

            If Me.CheckEventos.Checked Then
                str1.AddRange(imprimirEventosAbonado())
            End If

            If Me.CheckConfiguracion.Checked Then
                ' The configuration and panel are looked up in the shared lists by the selected
                ' subscriber's id_configuracion and id_panel.
                str1.AddRange(imprimirConfiguracion(configuracion.findConfiguracionById(configuraciones, abonadoSeleccionado.id_configuracion), panel.findPanelById(paneles, abonadoSeleccionado.id_panel)))
            End If

            imprimirTexto(str1.ToArray, "Abonado")
            ' Set here, not on the button: Mono closes a dialog as soon as the button sets it.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
End Namespace
