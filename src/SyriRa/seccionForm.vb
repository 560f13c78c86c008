' Builds and runs a dialog that edits the values of one section, seccionSeleccionada, with one row
' per item. preparaForm fills TableDatos with a label and an editor per row. It loads each current
' value from a configuracionValor found by section and row number, taken from
' configuracionSeleccionada for panelSeleccionado or, when usaConfiguracionAbonado is set, from
' abonadoSeleccionado.secciones. Text editors get paired KeyDown/KeyPress handlers chosen by tipo:
' KeyDown marks the box's Tag and KeyPress reads it to filter each character. Ok_Click writes the
' edits back into the same configuracionValor objects by row, and FormClosing detaches the
' handlers by the same tipo.
Namespace SyriRa
Public Class seccionForm
    ''' <summary>
    ''' When True, values are read and written through abonadoSeleccionado.secciones by section and
    ''' item; when False, through configuracionSeleccionada, keyed also by panelSeleccionado.id. Set
    ''' it before preparaForm and leave it unchanged until Ok_Click, which uses the same choice to
    ''' find the values it writes.
    ''' </summary>
    Public usaConfiguracionAbonado As Boolean = False

    ''' <summary>
    ''' Detaches the handlers preparaForm attached, choosing them by the same
    ''' seccionSeleccionada.tipo, so tipo must not change between building the rows and closing.
    ''' Labels and combo boxes never got handlers and are skipped.
    ''' </summary>
    Private Sub seccionForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For Each c As Control In TableDatos.Controls
            If TypeOf c Is TextBox Then
                Select Case seccionSeleccionada.tipo
                    Case 2
                        RemoveHandler c.KeyDown, AddressOf keydown_seccionTipo2
                        RemoveHandler c.KeyPress, AddressOf keypress_seccionTipo2

                    Case 3
                        RemoveHandler c.KeyDown, AddressOf keydown_seccionTipo3
                        RemoveHandler c.KeyPress, AddressOf keypress_seccionTipo3

                    Case 4, 5
                        RemoveHandler c.KeyDown, AddressOf keydown_seccionTipo4
                        RemoveHandler c.KeyPress, AddressOf keypress_seccionTipo4
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the whole table for the current section. Row 0 gets no controls; rows 1 to
    ''' RowCount-1 each get the description of seccionItems(j-1) in column 0 and an editor in column
    ''' 1, and j itself is the item number used to look up the stored value. With editando False the
    ''' fields are still shown but Ok stays disabled, so nothing is written back. Returns without
    ''' touching the table when no section is selected.
    ''' </summary>
    Sub preparaForm(ByVal editando As Boolean)
        Dim i, j As Integer
        Dim el1 As TextBox, l1 As configuracionValor
        Dim el2 As TextBox, l2 As configuracionValor
        Dim el3 As ComboBox, l3 As configuracionValor
        Dim el4 As TextBox, l4 As configuracionValor
        Dim el5 As ComboBox, l5 As configuracionValor
        Dim sv As seccionValor

        If seccionSeleccionada Is Nothing Then Return

        Ok.Enabled = editando

        With TableDatos
            ' Layout is suspended while every row is cleared and re-added, and resumed once the
            ' loop ends.
            .SuspendLayout()

            ' Old controls and row styles go first, so a second call does not stack rows from an
            ' earlier section.
            .Controls.Clear()
            .RowStyles.Clear()

            ' RowCount is one more than the number of item rows. Tipo 4 and 5 edit a single value;
            ' tipo 3 and 2 have one row per unit of longitud; tipo 1 has eight rows per unit, so
            ' longitud 2 gives 16 item rows and RowCount 17. seccionItems must hold at least
            ' RowCount-1 entries for the label loop.
            Select Case seccionSeleccionada.tipo
                Case 4, 5
                    .RowCount = 2
                Case 3
                    .RowCount = seccionSeleccionada.longitud + 1
                Case 1
                    .RowCount = (seccionSeleccionada.longitud * 8) + 1
                Case 2
                    If seccionSeleccionada.caracteres > 0 Then
                        .RowCount = seccionSeleccionada.longitud + 1
                    Else
                        .RowCount = seccionSeleccionada.longitud + 1
                    End If
            End Select

            ' Every row is AutoSize, so the 100 height is not used and each row takes the height
            ' of its controls.
            For i = 0 To .RowCount - 1
                .RowStyles.Add(New System.Windows.Forms.RowStyle(SizeType.AutoSize, 100.0F))
            Next

            For j = 1 To .RowCount - 1
                .Controls.Add(New Label() With {.Text = seccionSeleccionada.seccionItems(j - 1).descripcion, .Dock = DockStyle.Fill, .AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft}, 0, j)

                Select Case seccionSeleccionada.tipo
                    Case 4, 5
                        ' A single hex text box whose length is capped at longitud characters.
                        el1 = New TextBox() With {.Dock = DockStyle.Top, .AutoSize = True, .MaxLength = seccionSeleccionada.longitud}
                        ' In panel mode with no selected configuration the editor starts empty; in
                        ' abonado mode the lookup always runs. The same test guards every editor
                        ' kind below.
                        If usaConfiguracionAbonado OrElse configuracionSeleccionada IsNot Nothing Then
                            If Not usaConfiguracionAbonado Then
                                l1 = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, seccionSeleccionada.id_seccion, j)
                            Else
                                l1 = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, seccionSeleccionada.id_seccion, j)
                            End If

                            If l1 IsNot Nothing Then
                                el1.Text = l1.valor
                                ' Caret goes to the start with nothing selected, so the loaded
                                ' text is not highlighted.
                                el1.SelectionStart = 0
                                el1.SelectionLength = 0
                            End If
                        End If

                        AddHandler el1.KeyDown, AddressOf keydown_seccionTipo4
                        AddHandler el1.KeyPress, AddressOf keypress_seccionTipo4

                        .Controls.Add(el1, 1, j)

                    Case 3
                        ' Decimal box for 0 to 255, so three characters are enough.
                        el2 = New TextBox() With {.Dock = DockStyle.Top, .AutoSize = True, .MaxLength = 3}
                        If usaConfiguracionAbonado OrElse configuracionSeleccionada IsNot Nothing Then
                            If Not usaConfiguracionAbonado Then
                                l2 = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, seccionSeleccionada.id_seccion, j)
                            Else
                                l2 = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, seccionSeleccionada.id_seccion, j)
                            End If

                            If l2 IsNot Nothing Then
                                el2.Text = l2.valor
                                el2.SelectionStart = 0
                                el2.SelectionLength = 0
                            End If
                        End If

                        AddHandler el2.KeyDown, AddressOf keydown_seccionTipo3
                        AddHandler el2.KeyPress, AddressOf keypress_seccionTipo3

                        .Controls.Add(el2, 1, j)

                    Case 1
                        ' The tipo 1 drop-down keeps the seccionValores order. Tag holds the
                        ' numeric stored value until the list is filled below and the matching
                        ' entry is selected.
                        el3 = New ComboBox() With {.Dock = DockStyle.Top, .AutoSize = True, .DropDownStyle = ComboBoxStyle.DropDownList, .Sorted = False}

                        If usaConfiguracionAbonado OrElse configuracionSeleccionada IsNot Nothing Then
                            If Not usaConfiguracionAbonado Then
                                l3 = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, seccionSeleccionada.id_seccion, j)
                            Else
                                l3 = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, seccionSeleccionada.id_seccion, j)
                            End If

                            If l3 IsNot Nothing Then el3.Tag = Val(l3.valor)
                        End If

                        .Controls.Add(el3, 1, j)

                    Case 2
                        ' Tipo 2 with caracteres above zero is edited as a two-digit hex byte, 00
                        ' to FF; otherwise it becomes a drop-down whose entries are sorted by
                        ' their text.
                        If seccionSeleccionada.caracteres > 0 Then
                            el4 = New TextBox() With {.Dock = DockStyle.Top, .AutoSize = True, .MaxLength = 2}
                            If usaConfiguracionAbonado OrElse configuracionSeleccionada IsNot Nothing Then
                                If Not usaConfiguracionAbonado Then
                                    l4 = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, seccionSeleccionada.id_seccion, j)
                                Else
                                    l4 = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, seccionSeleccionada.id_seccion, j)
                                End If

                                If l4 IsNot Nothing Then
                                    el4.Text = l4.valor
                                    el4.SelectionStart = 0
                                    el4.SelectionLength = 0
                                End If
                            End If

                            AddHandler el4.KeyDown, AddressOf keydown_seccionTipo2
                            AddHandler el4.KeyPress, AddressOf keypress_seccionTipo2

                            .Controls.Add(el4, 1, j)
                        Else
                            el5 = New ComboBox() With {.Dock = DockStyle.Top, .AutoSize = True, .DropDownStyle = ComboBoxStyle.DropDownList, .Sorted = True}
                            If usaConfiguracionAbonado OrElse configuracionSeleccionada IsNot Nothing Then
                                If Not usaConfiguracionAbonado Then
                                    l5 = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, seccionSeleccionada.id_seccion, j)
                                Else
                                    l5 = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, seccionSeleccionada.id_seccion, j)
                                End If

                                If l5 IsNot Nothing Then el5.Tag = Val(l5.valor)
                            End If

                            .Controls.Add(el5, 1, j)
                        End If
                End Select


                ' Both drop-down kinds are filled here, after the Select: each gets the full
                ' seccionValores list, and the entry whose id equals the number kept in Tag
                ' becomes the selection.
                If TypeOf (.GetControlFromPosition(1, j)) Is ComboBox Then
                    With CType(.GetControlFromPosition(1, j), ComboBox)
                        .Items.Clear()
                        .Items.AddRange(seccionSeleccionada.seccionValores.ToArray())

                        sv = seccionValor.findValorById(seccionSeleccionada.seccionValores, Val(.Tag))
                        .SelectedItem = sv
                    End With
                End If
            Next
            .ResumeLayout()
        End With
    End Sub

    'Control Tipo 2
    '--------------------
    Private Sub keydown_seccionTipo2(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' v holds the keys checked in KeyPress, digits plus A to F for hex; s holds editing keys
        ' let through unchecked. Any other key is suppressed, so no KeyPress follows. Tag carries
        ' the verdict from this KeyDown to the KeyPress of the same keystroke.
        Dim v() As Keys = {Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, Keys.A, Keys.B, Keys.C, Keys.D, Keys.E, Keys.F}
        Dim s() As Keys = {Keys.Back, Keys.Delete, Keys.Enter, Keys.Left, Keys.Right}
        Dim tb As TextBox

        tb = CType(sender, TextBox)

        If Array.IndexOf(v, e.KeyCode) >= 0 Then
            tb.Tag = "CHECK"
            e.SuppressKeyPress = False
        ElseIf Array.IndexOf(s, e.KeyCode) >= 0 Then
            tb.Tag = "SIEMPRE"
            e.SuppressKeyPress = False
        Else
            tb.Tag = ""
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub keypress_seccionTipo2(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim tb As TextBox
        Dim s As String

        tb = CType(sender, TextBox)

        ' Only keystrokes tagged CHECK are tested; editing keys tagged SIEMPRE pass through.
        If tb.Tag = "CHECK" Then
            s = tb.Text
            ' s is the text as it would be after this key: the selection is removed and the
            ' character inserted at the caret. For example, text "A" with the caret at 0 and key 1
            ' gives "1A", which is 26 and is accepted.
            s = s.Remove(tb.SelectionStart, tb.SelectionLength)
            s = Microsoft.VisualBasic.Left(s, tb.SelectionStart) + e.KeyChar + Microsoft.VisualBasic.Right(s, s.Length - tb.SelectionStart)
            ' A key that gives no hex digit, such as Shift plus a digit, is rejected.
            If Not Uri.IsHexDigit(e.KeyChar) OrElse Val("&h" & s) > 255 Then
                e.Handled = True
            Else
                ' Accepted hex letters are shown in upper case.
                e.KeyChar = Char.ToUpper(e.KeyChar)
            End If
        End If
    End Sub

    'Control Tipo 3
    '--------------------
    Private Sub keydown_seccionTipo3(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Same classification as tipo 2, but only decimal digits go to the check.
        Dim v() As Keys = {Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9}
        Dim s() As Keys = {Keys.Back, Keys.Delete, Keys.Enter, Keys.Left, Keys.Right}
        Dim tb As TextBox

        tb = CType(sender, TextBox)

        If Array.IndexOf(v, e.KeyCode) >= 0 Then
            tb.Tag = "CHECK"
            e.SuppressKeyPress = False
        ElseIf Array.IndexOf(s, e.KeyCode) >= 0 Then
            tb.Tag = "SIEMPRE"
            e.SuppressKeyPress = False
        Else
            tb.Tag = ""
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub keypress_seccionTipo3(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim tb As TextBox
        Dim s As String

        tb = CType(sender, TextBox)

        If tb.Tag = "CHECK" Then
            s = tb.Text
            ' The text after the key is built first, so the range test sees the whole number
            ' rather than just the new digit.
            s = s.Remove(tb.SelectionStart, tb.SelectionLength)
            ' For example, "25" plus "6" gives 256, which is rejected, while "255" is accepted.
            ' A key that gives no digit, such as Shift plus a digit, is rejected.
            s = Microsoft.VisualBasic.Left(s, tb.SelectionStart) + e.KeyChar + Microsoft.VisualBasic.Right(s, s.Length - tb.SelectionStart)
            If Not Char.IsDigit(e.KeyChar) OrElse (CDbl(s) < 0 Or CDbl(s) > 255) Then
                e.Handled = True
            End If
        End If
    End Sub

    'Control Tipo 4 ó 5
    '--------------------
    Private Sub keydown_seccionTipo4(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Same key classification as tipo 2: hex digits are checked, editing keys pass.
        Dim v() As Keys = {Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, Keys.A, Keys.B, Keys.C, Keys.D, Keys.E, Keys.F}
        Dim s() As Keys = {Keys.Back, Keys.Delete, Keys.Enter, Keys.Left, Keys.Right}
        Dim tb As TextBox

        tb = CType(sender, TextBox)

        If Array.IndexOf(v, e.KeyCode) >= 0 Then
            tb.Tag = "CHECK"
            e.SuppressKeyPress = False
        ElseIf Array.IndexOf(s, e.KeyCode) >= 0 Then
            tb.Tag = "SIEMPRE"
            e.SuppressKeyPress = False
        Else
            tb.Tag = ""
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub keypress_seccionTipo4(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' There is no range check for tipo 4/5; length is bounded only by MaxLength = longitud.
        ' A key that gives no hex digit, such as Shift plus a digit, is rejected.
        Dim tb As TextBox

        tb = CType(sender, TextBox)

        If tb.Tag = "CHECK" Then
            ' The character is upper-cased before the test, so lowercase a to f are accepted and
            ' shown as A to F.
            e.KeyChar = Char.ToUpper(e.KeyChar)
            e.Handled = Not Uri.IsHexDigit(e.KeyChar)
        End If
    End Sub

    Private Sub Cancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancelar.Click
        ' Setting DialogResult closes the modal dialog without writing anything back.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Writes each editor back into its configuracionValor, found by the editor's row number, the
    ''' same item number preparaForm used to load it. Labels are skipped. A row with no stored
    ''' configuracionValor is left alone, since nothing new is created. Changes go into the found
    ''' objects themselves, so they are in place before the caller sees OK.
    ''' </summary>
    Private Sub Ok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ok.Click
        Dim l1 As configuracionValor, l2 As configuracionValor, r As Integer

        For Each c As Control In TableDatos.Controls
            If TypeOf c Is TextBox Then
                r = TableDatos.GetRow(c)
                If Not usaConfiguracionAbonado Then
                    l1 = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, seccionSeleccionada.id_seccion, r)
                Else
                    l1 = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, seccionSeleccionada.id_seccion, r)
                End If

                ' Text is stored as typed, including an empty box.
                If l1 IsNot Nothing Then l1.valor = CType(c, TextBox).Text
            ElseIf TypeOf c Is ComboBox Then
                r = TableDatos.GetRow(c)
                If Not usaConfiguracionAbonado Then
                    l2 = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, seccionSeleccionada.id_seccion, r)
                Else
                    l2 = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, seccionSeleccionada.id_seccion, r)
                End If

                ' Stores the id_valor of the chosen seccionValor, the same id preparaForm reads
                ' back through Tag. A drop-down with nothing selected keeps the stored value.
                If l2 IsNot Nothing AndAlso CType(c, ComboBox).SelectedItem IsNot Nothing Then l2.valor = CType(CType(c, ComboBox).SelectedItem, seccionValor).id_valor
            End If
        Next

        ' OK closes the dialog once every row has been written.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
End Namespace
