''' <summary>
''' Panel configurations, section values and section groups, from the main window.
''' </summary>
<Collection("Programa")>
Public Class ConfiguracionesTests

    ''' <summary>
    ''' Cells are compared through ToString, so an integer argument matches however the column boxes
    ''' its value; the first match is selected, and a missing row throws.
    ''' </summary>
    Private Shared Sub SeleccionaFila(ByVal grilla As DataGridView, ByVal columna As String, ByVal valor As Object)
        For Each fila As DataGridViewRow In grilla.Rows
            If fila.Cells(columna).Value.ToString = valor.ToString Then fila.Selected = True : Return
        Next
        Throw New Exception("no row with " & columna & " = " & valor.ToString)
    End Sub

    ' A key reaching a text box, as typing it would.
    Private Shared Sub Tecla(ByVal t As TextBox, ByVal metodo As String, ByVal e As EventArgs)
        ' OnKeyDown and OnKeyPress are protected on TextBox, so they are found by reflection and
        ' invoked on the box, which raises the events its handlers see.
        GetType(TextBox).GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {e})
    End Sub

    <Fact>
    Public Sub Configuracion_CopiadaConUnValorCambiadoSeGuarda_YLaDeFabricaNoSeToca()
        ' Starts True so the assert after EnUI fails if the callback never reached the check.
        Dim deFabricaEditable As Boolean = True
        ' A second panel, chosen and kept while the form is rebuilt by Copiar and Cancelar.
        Dim otro As New SyriRa.panel With {.id = 2, .codigo = "SR9", .version = "1.0"}
        Programa.EnUI(Sub()
                          configuracionSeleccionada = Nothing
                          ' Added only to the in-memory list, and removed again after the form
                          ' closes.
                          paneles.Add(otro)
                          Programa.Respondiendo(Sub(f)
                                                    If TypeOf f Is configuracionesForm Then
                                                        Dim c = CType(f, configuracionesForm)
                                                        c.ComboPanel.SelectedItem = otro
                                                        c.Copiar.PerformClick()
                                                        c.Cancelar.PerformClick()
                                                        Assert.Same(otro, c.ComboPanel.SelectedItem)
                                                        c.ComboPanel.SelectedItem = paneles(0)
                                                        ' Read while the first panel is chosen; neither
                                                        ' Editar nor Baja may be enabled for the read-only
                                                        ' factory configuration.
                                                        deFabricaEditable = c.Editar.Enabled OrElse c.Baja.Enabled
                                                        ' Copiar with the factory configuration current
                                                        ' makes an editable copy, named Mía below.
                                                        c.Copiar.PerformClick()
                                                        c.ComboConfig.Text = "Mía"
                                                        SeleccionaFila(c.DataSecciones, "id_seccion", 4)
                                                        ' The double click on the section 4 row opens
                                                        ' seccionForm, answered by the ElseIf branch before
                                                        ' Ok is clicked here.
                                                        Programa.Evento(c, "DataSecciones_DoubleClick", EventArgs.Empty)
                                                        c.Ok.PerformClick()
                                                        c.Close()
                                                    ElseIf TypeOf f Is seccionForm Then
                                                        Dim s = CType(f, seccionForm)
                                                        ' Shift plus a digit types a symbol, which is refused.
                                                        Dim t = CType(s.TableDatos.GetControlFromPosition(1, 1), TextBox)
                                                        t.Text = ""
                                                        Dim simbolo As New KeyPressEventArgs("%"c)
                                                        ' KeyDown with Shift comes first, then the KeyPress
                                                        ' of %; the handler marking it Handled is what drops
                                                        ' the character.
                                                        Tecla(t, "OnKeyDown", New KeyEventArgs(Keys.D5 Or Keys.Shift))
                                                        Tecla(t, "OnKeyPress", simbolo)
                                                        Assert.True(simbolo.Handled)
                                                        s.TableDatos.GetControlFromPosition(1, 1).Text = "12"
                                                        s.Ok.PerformClick()
                                                    End If
                                                End Sub, Sub() Programa.Principal.MenuConfiguraciones.PerformClick())
                          paneles.Remove(otro)
                          ' Read again from the database, as on the next start.
                          readConfiguraciones()
                      End Sub)
        Assert.False(deFabricaEditable)
        Dim fabrica = configuracion.findConfiguracionById(configuraciones, 1)
        Dim mia = configuraciones.Single(Function(c) c.descripcion = "Mía")
        ' The copy gets a new id, not the factory configuration's 1.
        Assert.NotEqual(1L, mia.id)
        Assert.False(mia.soloLectura)
        Assert.Equal(16, mia.configuracionValores.Count)
        ' Panel 1, section 4, item 1: 12 in the copy while the factory value stays 30.
        Assert.Equal("12", configuracionValor.findValorByPanelSeccionItem(mia.configuracionValores, 1, 4, 1).valor)
        Assert.Equal("30", configuracionValor.findValorByPanelSeccionItem(fabrica.configuracionValores, 1, 4, 1).valor)
        Assert.True(fabrica.soloLectura)
    End Sub

    <Fact>
    Public Sub GrupoDeSecciones_SeHaceEnSeccionesFormYSeGuarda_AunVacio()
        Programa.EnUI(Sub()
                          ' Names in the order the two seccionesForm windows open, one per
                          ' GrupoNuevo click.
                          Dim nombres As New Queue(Of String)({"Zonas", "Vacío"})
                          Programa.Respondiendo(Sub(f)
                                                    If TypeOf f Is configuracionesForm Then
                                                        Dim c = CType(f, configuracionesForm)
                                                        c.GrupoNuevo.PerformClick()
                                                        c.GrupoNuevo.PerformClick()
                                                        c.Close()
                                                    ElseIf TypeOf f Is seccionesForm Then
                                                        Dim s = CType(f, seccionesForm)
                                                        s.TextNombre.Text = nombres.Dequeue()
                                                        If s.TextNombre.Text = "Zonas" Then
                                                            For Each fila As DataGridViewRow In s.DataSecciones.Rows
                                                                ' Sections 1 and 2 are ticked through the bound
                                                                ' DataRowView's Seleccionada column, not through the
                                                                ' grid cell.
                                                                If CInt(fila.Cells("id_seccion").Value) <= 2 Then CType(fila.DataBoundItem, DataRowView)("Seleccionada") = True
                                                            Next
                                                        End If
                                                        s.Aceptar.PerformClick()
                                                    End If
                                                End Sub, Sub() Programa.Principal.MenuConfiguraciones.PerformClick())
                          readGruposSecciones(paneles(0))
                          ' Selected ids are stored as a comma list, 1,2; the group with none
                          ' stores an empty string.
                          Assert.Equal("1,2", gruposSecciones.Single(Function(g) g.nombre = "Zonas").secciones)
                          Assert.Equal("", gruposSecciones.Single(Function(g) g.nombre = "Vacío").secciones)

                          ' Both groups chosen for reading: the ids are parsed back, the empty group adds none.
                          abonadoSeleccionado = New abonado With {.id_panel = 1}
                          Programa.Respondiendo(Sub(f)
                                                    Dim g = CType(f, gruposSeccionesForm)
                                                    For Each fila As DataGridViewRow In g.DataGruposSecciones.Rows
                                                        ' Leer is set through each row's DataRowView,
                                                        ' ticking both groups.
                                                        CType(fila.DataBoundItem, DataRowView)("Leer") = True
                                                    Next
                                                    g.Aceptar.PerformClick()
                                                End Sub, Sub()
                                                             ' Built and shown modally here, after preparaForm
                                                             ' fills it.
                                                             Dim grupos As New gruposSeccionesForm
                                                             grupos.preparaForm()
                                                             grupos.ShowDialog()
                                                         End Sub)
                          abonadoSeleccionado = Nothing
                          ' leerSecciones holds 1 and 2 from Zonas; the empty string of Vacío adds
                          ' no id.
                          Assert.Equal({"1", "2"}, leerSecciones.ToArray())
                      End Sub)
    End Sub
End Class
