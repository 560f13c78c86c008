Imports SyriRa
Namespace SyriRa
Public Class gruposSeccionesForm
    Dim loaded As Boolean = False
    Private Sub Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancelar.Click
        ' Cancelling closes the dialog without running the list filling that Aceptar_Click
        ' performs.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' The same list is passed to preparaGruposSecciones and later to acomodaColumnas, which links
    ''' the two calls.
    ''' </summary>
    Dim eliminarColumnas As New List(Of String)
    ''' <summary>
    ''' Holds the grid rows that Aceptar_Click walks through to collect the checked sections.
    ''' </summary>
    Dim bSource As New BindingSource()
    Public Sub preparaForm()
        ' loaded stays False while the grid is being prepared and becomes True once preparation
        ' finishes.
        loaded = False
        ' Both lists are emptied before each preparation so sections from an earlier use of the
        ' dialog are not kept.
        leerSecciones.Clear()
        escribirSecciones.Clear()
        ' The panel is found through the id_panel of abonadoSeleccionado.
        mainModule.preparaGruposSecciones(DataGruposSecciones, eliminarColumnas, bSource, panel.findPanelById(paneles, abonadoSeleccionado.id_panel), True)
        loaded = True
    End Sub

    Private Sub gruposSeccionesForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Column arrangement waits until the form is shown, after preparaForm has set up the grid.
        acomodaColumnas(DataGruposSecciones, eliminarColumnas)
    End Sub

    Private Sub DataGruposSecciones_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGruposSecciones.CellBeginEdit
        marcaLeerEscribir(DataGruposSecciones, e)
    End Sub

    Private Sub Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aceptar.Click
        For Each resultado In bSource.List
            ' Each row with Leer checked adds its sections in row order, and repeated sections are
            ' kept.
            If CType(resultado, DataRowView)("Leer") Then
                Dim secciones As String = CType(resultado, DataRowView)("secciones").ToString
                ' Commas and spaces both separate sections, and empty pieces are dropped, so "1,
                ' 2,,3" gives "1", "2", "3".
                Dim seccionesIndividuales() As String = secciones.Split({",", " "}, StringSplitOptions.RemoveEmptyEntries)
                leerSecciones.AddRange(seccionesIndividuales)
            End If
        Next
        For Each resultado In bSource.List
            ' A row with both boxes checked puts its sections in both lists.
            If CType(resultado, DataRowView)("Escribir") Then
                Dim secciones As String = CType(resultado, DataRowView)("secciones").ToString
                Dim seccionesIndividuales() As String = secciones.Split({",", " "}, StringSplitOptions.RemoveEmptyEntries)
                escribirSecciones.AddRange(seccionesIndividuales)
            End If
        Next
        ' OK is set only after both lists are filled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class


End Namespace
