' A search dialog whose behaviour depends on the upper-cased Tag; the only handled value is
' "ABONADO". Each time the form is shown, preparaForm binds a table through bSource, keeps a few
' titled columns and reselects the current abonadoSeleccionado. The Ok button, a double-click or
' Enter in the grid then matches the chosen row's id_abonado against the abonados list. They store
' that match in the shared abonadoSeleccionado before returning OK. Enter in TextFiltro narrows
' the rows, and closing the form unbinds everything so the same instance can be reused.
Imports System.Windows.Forms

Namespace SyriRa
Public Class buscarForm

    ''' <summary>
    ''' Sits between the grid and the table, so filtering and sorting act on the binding rather than
    ''' the data itself.
    ''' </summary>
    Private bSource As New BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Public Sub cargaForm()
        ' The Double result of the division is converted to Integer on assignment; for example, a
        ' working area 1040 pixels high gives a form 520 high.
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height / 2
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width / 2
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)

        ' The grid is rebuilt on every show, not once on load, so a reused dialog reflects the
        ' current data and selection.
        preparaForm()

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        ' Drops any pending cell edit before unbinding, so no half-edited value is pushed into the
        ' detached source.
        DataSearch.CancelEdit()
        DataSearch.AutoGenerateColumns = False
        DataSearch.DataSource = Nothing
        DataSearch.Columns.Clear()

        bSource.Filter = ""
        bSource.Sort = ""
        bSource.DataSource = Nothing
        bSource.Clear()

    End Sub

    Public Sub preparaForm()
        Dim lCustomColums As New List(Of String)
        Dim txt As String

        ' Repeats the teardown from OnFormClosing, so it also works on a first show or after an
        ' unclean close.
        DataSearch.CancelEdit()
        DataSearch.AutoGenerateColumns = False
        DataSearch.DataSource = Nothing
        DataSearch.Columns.Clear()

        bSource.Filter = ""
        bSource.Sort = ""
        bSource.DataSource = Nothing
        bSource.Clear()

        TextFiltro.Text = ""

        Select Case Me.Tag.ToString.ToUpper

            Case "ABONADO"
                bSource.DataSource = getAbonadosTable(False)
                bSource.Sort = "apellido"
                bSource.Filter = "" 'Redundante.
                ' Columns are generated from the table, then trimmed in the loop below.
                DataSearch.AutoGenerateColumns = True
                DataSearch.DataSource = bSource

                Dim col As DataGridViewColumn

                'Lo único que se pretende es poder seleccionar un abonado y tal.
                For Each col In DataSearch.Columns
                    ' Known fields get display titles; any other column name is collected for
                    ' removal.
                    Select Case col.Name
                        Case "id_abonado" : col.HeaderText = "ID"
                        Case "apellido" : col.HeaderText = "Apellido"
                        Case "nombre" : col.HeaderText = "Nombre"
                        Case "calle" : col.HeaderText = "Calle"
                        Case "numero" : col.HeaderText = "Número"
                        Case "localidad" : col.HeaderText = "Localidad"
                        Case Else

                            lCustomColums.Add(col.Name)

                    End Select
                Next

        End Select

        ' Removal happens after the For Each, because removing columns while enumerating
        ' DataSearch.Columns would change the collection mid-loop.
        For Each txt In lCustomColums
            DataSearch.Columns.Remove(txt)
        Next

        ' The last remaining column stretches to fill the rest of the grid width.
        DataSearch.Columns(DataSearch.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Dim r As DataGridViewRow
        If abonadoSeleccionado IsNot Nothing Then
            For Each r In DataSearch.Rows
                If r.Cells("id_abonado").Value = abonadoSeleccionado.id_abonado Then
                    r.Selected = True
                    ' Scrolls so the preselected row is visible; Return stops at the first id
                    ' match.
                    DataSearch.FirstDisplayedScrollingRowIndex = r.Index
                    Return
                End If
            Next
        End If

    End Sub

    Private Sub Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancelar.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click
        Select Case Me.Tag.ToString.ToUpper
            Case "ABONADO"
                'busca el abonado seleccionado:
                abonadoSeleccionado = Nothing
                ' With no selected row, abonadoSeleccionado stays Nothing but the dialog still
                ' returns OK.
                If DataSearch.SelectedRows.Count > 0 Then
                    For Each a As abonado In abonados
                        If a.id_abonado = CType(DataSearch.SelectedRows.Item(0).DataBoundItem, DataRowView)("id_abonado") Then
                            abonadoSeleccionado = a
                            Exit For
                        End If
                    Next
                End If
        End Select
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TextFiltro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextFiltro.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Marking the key handled keeps Enter from reaching the default key processing.
                e.Handled = True
                Select Case Me.Tag.ToString.ToUpper
                    Case "ABONADO"
                        Dim filtro As String = escapaFiltro(TextFiltro.Text)
                        ' The filter runs against the bound data, not the grid columns, so codigo
                        ' can match even though the grid shows no such column. Empty text gives
                        ' LIKE '%%', which matches every non-null value.
                        bSource.Filter = "apellido LIKE '%" & filtro & "%'" & " OR " & _
                                         "nombre LIKE '%" & filtro & "%'" & " OR " & _
                                         "calle LIKE '%" & filtro & "%'" & " OR " & _
                                         "codigo LIKE '%" & filtro & "%'"
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a LIKE pattern between single quotes.
    ''' </summary>
    Private Shared Function escapaFiltro(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In texto
            Select Case ch
                ' Wildcards and brackets are wrapped in brackets, so "50%" becomes "50[%]" and
                ' matches a literal percent sign.
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    ' A quote is doubled so it cannot end the string literal: "O'Neil" becomes
                    ' "O''Neil".
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub DataSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataSearch.DoubleClick
        ' Without a selected row nothing happens and the dialog stays open.
        If DataSearch.SelectedRows.Count <= 0 Then Return
        Select Case Me.Tag.ToString.ToUpper
            Case "ABONADO"
                abonadoSeleccionado = Nothing
                For Each a As abonado In abonados
                    If a.id_abonado = CType(DataSearch.SelectedRows.Item(0).DataBoundItem, DataRowView)("id_abonado") Then
                        abonadoSeleccionado = a
                        Exit For
                    End If
                Next
                ' Setting DialogResult closes a modally shown form.
                DialogResult = System.Windows.Forms.DialogResult.OK
        End Select
    End Sub

    Private Sub DataSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataSearch.KeyDown
        If DataSearch.SelectedRows.Count <= 0 Then Return
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter confirms the selected row the same way a double-click does.
                e.Handled = True
                Select Case Me.Tag.ToString.ToUpper
                    Case "ABONADO"
                        abonadoSeleccionado = Nothing
                        For Each a As abonado In abonados
                            If a.id_abonado = CType(DataSearch.SelectedRows.Item(0).DataBoundItem, DataRowView)("id_abonado") Then
                                abonadoSeleccionado = a
                                Exit For
                            End If
                        Next
                        DialogResult = System.Windows.Forms.DialogResult.OK
                End Select
        End Select
    End Sub

End Class
End Namespace
