Namespace SyriRa
''' <summary>
''' Dialog for one section group (grupoSeccionesSeleccionado) of panelSeleccionado: its name and
''' the sections it holds, ticked in the "Seleccionada" column.
''' </summary>
Public Class seccionesForm
    Dim eliminarColumnas As New List(Of String)
    Dim bSource As New BindingSource()

    ''' <summary>
    ''' editando lets the user change the name and the ticks; otherwise the group is only shown.
    ''' </summary>
    Public Sub preparaForm(ByVal editando As Boolean)
        TextNombre.Text = grupoSeccionesSeleccionado.nombre
        TextNombre.ReadOnly = Not editando
        Aceptar.Enabled = editando

        mainModule.preparaSecciones(DataSecciones, eliminarColumnas, bSource, panelSeleccionado, False, True)
        DataSecciones.ReadOnly = Not editando

        Dim ids() As String = grupoSeccionesSeleccionado.secciones.Split({",", " "}, StringSplitOptions.RemoveEmptyEntries)
        For Each fila As DataRowView In bSource.List
            fila("Seleccionada") = Array.IndexOf(ids, fila("id_seccion").ToString) >= 0
        Next
    End Sub

    Private Sub seccionesForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        acomodaColumnas(DataSecciones, eliminarColumnas)
    End Sub

    Private Sub Aceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Aceptar.Click
        DataSecciones.EndEdit()
        bSource.EndEdit()

        Dim ids As New List(Of String)
        For Each fila As DataRowView In bSource.List
            If fila("Seleccionada") Then ids.Add(fila("id_seccion").ToString)
        Next
        grupoSeccionesSeleccionado.nombre = TextNombre.Text
        grupoSeccionesSeleccionado.secciones = String.Join(",", ids)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
End Namespace
