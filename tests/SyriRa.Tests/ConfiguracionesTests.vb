''' <summary>
''' Panel configurations, section values and section groups, from the main window.
''' </summary>
<Collection("Programa")>
Public Class ConfiguracionesTests

    Private Shared Sub SeleccionaFila(ByVal grilla As DataGridView, ByVal columna As String, ByVal valor As Object)
        For Each fila As DataGridViewRow In grilla.Rows
            If fila.Cells(columna).Value.ToString = valor.ToString Then fila.Selected = True : Return
        Next
        Throw New Exception("no row with " & columna & " = " & valor.ToString)
    End Sub

    <Fact>
    Public Sub Configuracion_CopiadaConUnValorCambiadoSeGuarda_YLaDeFabricaNoSeToca()
        Dim deFabricaEditable As Boolean = True
        Programa.EnUI(Sub()
                          configuracionSeleccionada = Nothing
                          Programa.Respondiendo(Sub(f)
                                                    If TypeOf f Is configuracionesForm Then
                                                        Dim c = CType(f, configuracionesForm)
                                                        deFabricaEditable = c.Editar.Enabled OrElse c.Baja.Enabled
                                                        c.Copiar.PerformClick()
                                                        c.ComboConfig.Text = "Mía"
                                                        SeleccionaFila(c.DataSecciones, "id_seccion", 4)
                                                        Programa.Evento(c, "DataSecciones_DoubleClick", EventArgs.Empty)
                                                        c.Ok.PerformClick()
                                                        c.Close()
                                                    ElseIf TypeOf f Is seccionForm Then
                                                        Dim s = CType(f, seccionForm)
                                                        s.TableDatos.GetControlFromPosition(1, 1).Text = "12"
                                                        s.Ok.PerformClick()
                                                    End If
                                                End Sub, Sub() Programa.Principal.MenuConfiguraciones.PerformClick())
                          ' Read again from the database, as on the next start.
                          readConfiguraciones()
                      End Sub)
        Assert.False(deFabricaEditable)
        Dim fabrica = configuracion.findConfiguracionById(configuraciones, 1)
        Dim mia = configuraciones.Single(Function(c) c.descripcion = "Mía")
        Assert.NotEqual(1L, mia.id)
        Assert.False(mia.soloLectura)
        Assert.Equal(16, mia.configuracionValores.Count)
        Assert.Equal("12", configuracionValor.findValorByPanelSeccionItem(mia.configuracionValores, 1, 4, 1).valor)
        Assert.Equal("30", configuracionValor.findValorByPanelSeccionItem(fabrica.configuracionValores, 1, 4, 1).valor)
        Assert.True(fabrica.soloLectura)
    End Sub

    <Fact>
    Public Sub GrupoDeSecciones_SeHaceEnSeccionesFormYSeGuarda_AunVacio()
        Programa.EnUI(Sub()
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
                                                                If CInt(fila.Cells("id_seccion").Value) <= 2 Then CType(fila.DataBoundItem, DataRowView)("Seleccionada") = True
                                                            Next
                                                        End If
                                                        s.Aceptar.PerformClick()
                                                    End If
                                                End Sub, Sub() Programa.Principal.MenuConfiguraciones.PerformClick())
                          readGruposSecciones(paneles(0))
                          Assert.Equal("1,2", gruposSecciones.Single(Function(g) g.nombre = "Zonas").secciones)
                          Assert.Equal("", gruposSecciones.Single(Function(g) g.nombre = "Vacío").secciones)

                          ' Both groups chosen for reading: the ids are parsed back, the empty group adds none.
                          abonadoSeleccionado = New abonado With {.id_panel = 1}
                          Programa.Respondiendo(Sub(f)
                                                    Dim g = CType(f, gruposSeccionesForm)
                                                    For Each fila As DataGridViewRow In g.DataGruposSecciones.Rows
                                                        CType(fila.DataBoundItem, DataRowView)("Leer") = True
                                                    Next
                                                    g.Aceptar.PerformClick()
                                                End Sub, Sub()
                                                             Dim grupos As New gruposSeccionesForm
                                                             grupos.preparaForm()
                                                             grupos.ShowDialog()
                                                         End Sub)
                          abonadoSeleccionado = Nothing
                          Assert.Equal({"1", "2"}, leerSecciones.ToArray())
                      End Sub)
    End Sub
End Class
