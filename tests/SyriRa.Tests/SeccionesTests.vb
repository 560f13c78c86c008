''' <summary>
''' Reading and writing the panel's sections, section groups and events over the link, against
''' the panel stand-in.
''' </summary>
<Collection("Programa")>
Public Class SeccionesTests
    ''' <summary>
    ''' Port shared by the PanelSimulado listener and the main window's UDP field, so the program's
    ''' link reaches the panel each test starts; every connecting test stops its panel at the end,
    ''' so they must not overlap on it.
    ''' </summary>
    Private Const PUERTO As Integer = 8766

    ''' <summary>
    ''' Polls condicion on the UI thread, pumping messages with DoEvents between 20 ms sleeps so the
    ''' program's timers and link handlers keep running while the test waits; past the limit it
    ''' throws with the command label and the pending mandarComandos, which shows where the exchange
    ''' stopped. It must run inside EnUI, since it reads controls and pumps the UI queue.
    ''' </summary>
    Private Shared Sub Esperar(ByVal condicion As Func(Of Boolean), Optional ByVal segundos As Integer = 20)
        Dim limite = DateTime.Now.AddSeconds(segundos)
        Do Until condicion()
            If DateTime.Now > limite Then Throw New TimeoutException(Programa.Principal.LabelComandos.Text & " / " & String.Join(",", mandarComandos))
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Reads from the selected subscriber's stored section values, so it reflects both what panel
    ''' reads and what seccionForm edits put there.
    ''' </summary>
    Private Shared Function Valor(ByVal sec As Integer, ByVal item As Integer) As String
        Return configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec, item).valor
    End Function

    ''' <summary>
    ''' Single throws when the grid has no row, or more than one, for sec, so a test fails at once
    ''' if the sections grid did not load as expected.
    ''' </summary>
    Private Shared Function Fila(ByVal sec As Integer) As DataGridViewRow
        Return Programa.Principal.DataSecciones.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("id_seccion").Value) = sec)
    End Function

    ' A stored subscriber, selected in the main window and connected to a new panel stand-in.
    Private Shared Function Conectar() As PanelSimulado
        ' The panel listens on loopback before the program is told to connect, so the first
        ' exchange has something to answer it.
        Dim panel As New PanelSimulado("127.0.0.1", PUERTO)
        panel.Iniciar()
        Programa.EnUI(Sub()
                          ' After saveAbonado the test finds the record by ab.id_abonado, so the
                          ' save is expected to fill that field in; readAbonados reloads the list
                          ' it is found in.
                          Dim ab As New abonado With {.id_abonado = -1, .codigo = "", .apellido = "Lectura", .nombre = "Ana", .id_panel = 1, .id_configuracion = 1, .id_provincia = 1}
                          saveAbonado(ab)
                          readAbonados(False)
                          abonadoSeleccionado = abonados.Single(Function(a) a.id_abonado = ab.id_abonado)
                          ' Opening the search dialog and accepting it with Ok is how the main
                          ' window takes up abonadoSeleccionado.
                          Programa.Respondiendo(Sub(f) CType(f, buscarForm).Ok.PerformClick(), Sub() Programa.Principal.BuscarAbonado.PerformClick())
                          With Programa.Principal
                              .ComboEnlace.SelectedItem = " IP"
                              .NumericUDP.Value = PUERTO
                              .BotonConectar.PerformClick()
                              ' Waits until the link reports connected and the status read has
                              ' begun, so the test's later commands follow a live connection.
                              Esperar(Function() .StatusComunicacion.Text = "UDP: conectado" AndAlso .LabelComandos.Text.StartsWith("Leyendo status"))
                              .TabPanel.SelectedTab = .TabPageSecciones
                          End With
                      End Sub)
        Return panel
    End Function

    ''' <summary>
    ''' The panel stops first; the modem is closed only if still connected, and the selection is
    ''' cleared so the next test starts with no subscriber.
    ''' </summary>
    Private Shared Sub Desconectar(ByVal panel As PanelSimulado)
        panel.Detener()
        Programa.EnUI(Sub()
                          If modemIns.estadoModem <> modem.estadosModem.DESCONECTADO Then cierraModem()
                          abonadoSeleccionado = Nothing
                      End Sub)
    End Sub

    <Fact>
    Public Sub Seccion_EditadaSeEscribeYSeLeeDeNuevo_SolaYAgrupada()
        ' The Finally stops the panel and closes the link even when an assertion fails, leaving
        ' the port free for the next test.
        Dim panel = Conectar()
        Try
            Programa.EnUI(Sub()
                              With Programa.Principal
                                  ' Section 4 (one byte an item) edited in seccionForm, ticked and written.
                                  .DataSecciones.ClearSelection()
                                  ' The double-click handler works on the selected row, so only
                                  ' row 4 is left selected.
                                  Fila(4).Selected = True
                                  Programa.Respondiendo(Sub(f)
                                                            Dim s = CType(f, seccionForm)
                                                            ' Cell (1, 2) of TableDatos edits item 2, which the
                                                            ' next assertion reads back as Valor(4, 2).
                                                            s.TableDatos.GetControlFromPosition(1, 2).Text = "77"
                                                            s.Ok.PerformClick()
                                                        End Sub, Sub() Programa.Evento(Programa.Principal, "DataSecciones_DoubleClick", EventArgs.Empty))
                                  Assert.Equal("77", Valor(4, 2))
                                  ' Raising CellBeginEdit on the Escribir column ticks the row for
                                  ' writing as a click would; the wait below expects that tick
                                  ' cleared once the write is done.
                                  Programa.Evento(Programa.Principal, "DataSecciones_CellBeginEdit", New DataGridViewCellCancelEventArgs(.DataSecciones.Columns("Escribir").Index, Fila(4).Index))
                                  .EscribirSeleccionado.PerformClick()
                                  Esperar(Function() panel.memoria(6) = 77 AndAlso Not CBool(Fila(4).Cells("Escribir").Value))
                                  ' Item 1 goes out in the same write with its stored 30, the same
                                  ' value read back later as Valor(4, 1).
                                  Assert.Equal(30, CInt(panel.memoria(5)))

                                  ' Read back into the subscriber's values, which are stored.
                                  configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, 4, 2).valor = "0"
                                  ' A click on the Leer box as Mono raises it: the grid's content click begins the
                                  ' edit, then toggles the cell's editing copy; the box must show the Value.
                                  Dim leer = Fila(4).Cells("Leer")
                                  ' The current cell is set and the protected OnCellContentClick
                                  ' is invoked by reflection, in the order Mono raises them for a
                                  ' click.
                                  .DataSecciones.CurrentCell = leer
                                  GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(.DataSecciones, {New DataGridViewCellEventArgs(leer.ColumnIndex, leer.RowIndex)})
                                  Application.DoEvents()
                                  ' Value must be true and the editing copy must hold no
                                  ' uncommitted change, so the box shows the Value.
                                  Assert.True(CBool(leer.Value))
                                  Assert.False(CType(leer, IDataGridViewEditingCell).EditingCellValueChanged)
                                  .LeerSeleccionado.PerformClick()
                                  ' The read replaces the "0" set above with the panel's 77 and
                                  ' clears the Leer tick.
                                  Esperar(Function() Valor(4, 2) = "77" AndAlso Not CBool(Fila(4).Cells("Leer").Value))

                                  ' Everything: the contiguous sections go in one merged write and one merged read.
                                  .EscribirTodo.PerformClick()
                                  ' First waits until no write is left queued, then until the last
                                  ' bytes of the block have reached the panel.
                                  Esperar(Function() mandarComandos.Count = 0 OrElse Not mandarComandos.Any(Function(c) c.StartsWith("ESCRIBIR")))
                                  Esperar(Function() panel.memoria(64) = &H12 AndAlso panel.memoria(65) = &H34)
                                  ' The first 11 bytes are compared in one go, so the contiguous
                                  ' sections are checked as one block.
                                  Assert.Equal({&H3, &H1, &H0, &H8, &H0, 30, 77, &H0, &H0, &H12, &H34}, panel.memoria.Take(11).Select(Function(b) CInt(b)).ToArray())
                                  ' The panel's bytes are changed here so LeerTodo must bring new
                                  ' values in; the wait is on section 5 and the assertions check
                                  ' the other sections.
                                  panel.memoria(0) = &H81
                                  panel.memoria(2) = 3
                                  panel.memoria(4) = &H99
                                  panel.memoria(10) = &H56
                                  .LeerTodo.PerformClick()
                                  Esperar(Function() Valor(5, 1) = "00001256")
                                  Assert.Equal({"1", "0", "0", "1"}, {Valor(1, 1), Valor(1, 2), Valor(1, 7), Valor(1, 8)})
                                  Assert.Equal({"1", "3", "0899", "30", "77"}, {Valor(2, 1), Valor(2, 2), Valor(3, 1), Valor(4, 1), Valor(4, 2)})

                                  ' A subscriber whose configuration is gone still edits its own values, and a value
                                  ' that is in no drop-down list (7) is kept by Ok.
                                  configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, 2, 2).valor = "7"
                                  ' An id matching no configuration; it is restored to 1 right
                                  ' after the dialog.
                                  abonadoSeleccionado.id_configuracion = -5
                                  .DataSecciones.ClearSelection()
                                  Fila(2).Selected = True
                                  Programa.Respondiendo(Sub(f)
                                                            Dim s = CType(f, seccionForm)
                                                            ' Item 1 shows as its list text; item 2's combo has
                                                            ' no selected item because 7 is not in its list, yet
                                                            ' Ok must keep "7".
                                                            Assert.Equal("Retardada", s.TableDatos.GetControlFromPosition(1, 1).Text)
                                                            Assert.Null(CType(s.TableDatos.GetControlFromPosition(1, 2), ComboBox).SelectedItem)
                                                            s.Ok.PerformClick()
                                                        End Sub, Sub() Programa.Evento(Programa.Principal, "DataSecciones_DoubleClick", EventArgs.Empty))
                                  ' Restored before the assertions, so the reselection below uses
                                  ' configuration 1.
                                  abonadoSeleccionado.id_configuracion = 1
                                  Assert.Equal({"1", "7"}, {Valor(2, 1), Valor(2, 2)})
                              End With
                              ' Stored: the values survive a new selection.
                              Programa.Respondiendo(Sub(f) CType(f, buscarForm).Ok.PerformClick(), Sub() Programa.Principal.BuscarAbonado.PerformClick())
                              ' "0899" came from LeerTodo above; reselecting through the search
                              ' dialog shows it was stored.
                              Assert.Equal("0899", Valor(3, 1))
                          End Sub)
        Finally
            Desconectar(panel)
        End Try
    End Sub

    <Fact>
    Public Sub Grupo_ElegidoEnGruposSeccionesFormSeLee()
        Dim panel = Conectar()
        Try
            Programa.EnUI(Sub()
                              ' A group named Claves holding sections 3 and 59 of panel 1, which
                              ' the dialog lists for ticking.
                              saveGrupoSecciones(New grupoSecciones With {.id_panel = 1, .nombre = "Claves", .secciones = "3,59"})
                              ' Sets the panel bytes the two sections will read, so each read can
                              ' be checked against a known value.
                              panel.memoria(3) = &H12 : panel.memoria(4) = &H34 : panel.memoria(64) = &HAB : panel.memoria(65) = &HCD
                              Programa.Respondiendo(Sub(f)
                                                        Dim g = CType(f, gruposSeccionesForm)
                                                        For Each r As DataGridViewRow In g.DataGruposSecciones.Rows
                                                            ' The tick goes on the row's bound DataRowView, not
                                                            ' on the grid cell.
                                                            If r.Cells("nombre").Value = "Claves" Then CType(r.DataBoundItem, DataRowView)("Leer") = True
                                                        Next
                                                        g.Aceptar.PerformClick()
                                                    End Sub, Sub() Programa.Principal.BotonGruposSecciones.PerformClick())
                              ' Waits on section 59, then checks section 3 too, so both sections
                              ' of the group were read.
                              Esperar(Function() Valor(59, 1) = "ABCD")
                              Assert.Equal("1234", Valor(3, 1))
                          End Sub)
        Finally
            Desconectar(panel)
        End Try
    End Sub

    <Fact>
    Public Sub Eventos_SeLeenEnTandasDeCuatro_SeGuardanYSeListan_SinLosDeFechaImposible()
        ' The event with an impossible month is queued on the panel, and the test expects it taken
        ' off the queue but not listed or stored.
        Dim panel = Conectar()
        ' Month 13: consumed, not stored.
        panel.eventos.Enqueue(New Byte() {&H2, 1, 0, 0, &HA0 Or 1, (24 << 1) Or 1})
        Try
            Programa.EnUI(Sub()
                              With Programa.Principal
                                  .LeerEventos.PerformClick()
                                  ' The button is disabled while the read runs and enabled again
                                  ' at its end, so its state marks completion.
                                  Assert.False(.LeerEventos.Enabled)
                                  Esperar(Function() .LeerEventos.Enabled)
                                  Assert.Equal(0, panel.eventos.Count)
                                  .TabPanel.SelectedTab = .TabPageEventos
                                  ' Six rows remain; the month-13 event is not among them.
                                  Assert.Equal(6, .DataEventos.Rows.Count)
                                  Dim textos = .DataEventos.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Evento").Value & "|" & r.Cells("texto_parametro").Value & "|" & r.Cells("parametro").Value).ToList()
                                  Assert.Contains("Alarma de zona|Zona|3", textos)
                                  Assert.Contains("Restauración de zona|Zona|3", textos)
                                  Assert.Contains("Falla de alimentación||1261", textos)
                              End With
                              readEventosAbonados(abonadoSeleccionado)
                              ' The same six events are stored for the subscriber, not only shown
                              ' in the grid.
                              Assert.Equal(6, abonadosEventos.Count)
                              Dim hora = abonadosEventos.Single(Function(x) x.parametro = 1261).fecha
                              ' The power failure event's date must fall within two minutes of
                              ' now.
                              Assert.True(Math.Abs((hora - DateTime.Now).TotalMinutes) < 2)
                          End Sub)
        Finally
            Desconectar(panel)
        End Try
    End Sub

    <Fact>
    Public Sub Agrupar_SoloSeccionesContiguasYMenoresA30Bytes()
        Programa.EnUI(Sub()
                          ' A subscriber that is never stored; the grouping functions only need
                          ' its id_panel.
                          abonadoSeleccionado = New abonado With {.id_panel = 1}
                          Try
                              mandarComandos.Clear()
                              ' Sections 1 and 2 are contiguous, so 2's command becomes SKIP; 4 (3
                              ' is absent) and 59 stay separate.
                              mandarComandos.AddRange({"LEER_SECCION:1", "LEER_SECCION:2", "LEER_SECCION:4", "LEER_SECCION:59"})
                              agruparSeccionesLeer()
                              Assert.Equal({"LEER_SECCION:1", "SKIP", "LEER_SECCION:4", "LEER_SECCION:59"}, mandarComandos.ToArray())
                              mandarComandos.Clear()
                              ' Sections 3, 4 and 5 are contiguous and total 2 + 2 + 4 = 8 bytes,
                              ' under 30, so 4 and 5 become SKIP behind the first write.
                              mandarComandos.AddRange({"ESCRIBIR_SECCION:3:0800", "ESCRIBIR_SECCION:4:1E4D", "ESCRIBIR_SECCION:5:00001234"})
                              agruparSeccionesEscribir()
                              Assert.Equal({"ESCRIBIR_SECCION:3:0800", "SKIP", "SKIP"}, mandarComandos.ToArray())
                          Finally
                              ' Cleared so this test leaves nothing in the shared queue for the
                              ' program to send later.
                              mandarComandos.Clear()
                              abonadoSeleccionado = Nothing
                          End Try
                      End Sub)
    End Sub

    <Fact>
    Public Sub DatosDeSeccion_CadaTipoSeCargaYSeVuelveATexto()
        Programa.EnUI(Sub()
                          abonadoSeleccionado = New abonado With {.id_panel = 1}
                          Try
                              ' Configuration 1's values are copied in first, so each section has
                              ' values to load into.
                              configuracion.findConfiguracionById(configuraciones, 1).copyTo(abonadoSeleccionado.secciones)
                              Dim pan = paneles(0)
                              ' Type 2 with caracteres (section 6) keeps hex text: the factory 0A goes out as 0A.
                              Assert.Equal("0A", abonadoSeleccionado.secciones.dataSeccionToString(seccion.findSeccionById(pan.secciones, 6), True))
                              ' Each case pairs a section id with hex text; loading it and turning
                              ' it back to text must return the same text.
                              For Each caso In {({1, "A5"}), ({2, "0203"}), ({3, "BEEF"}), ({4, "FF07"}), ({5, "0000ABCD"}), ({6, "0B"})}
                                  Dim sec = seccion.findSeccionById(pan.secciones, caso(0))
                                  abonadoSeleccionado.secciones.cargaDataSeccion(caso(1), sec, True)
                                  Assert.Equal(caso(1), abonadoSeleccionado.secciones.dataSeccionToString(sec, True))
                              Next
                              ' A5 is 10100101 in binary, so section 1's eight items get one bit
                              ' each, high bit first: 1, 0, 1, 0, 0, 1, 0, 1.
                              Assert.Equal({"1", "0", "1", "0", "0", "1", "0", "1"}, Enumerable.Range(1, 8).Select(Function(i) Valor(1, i)).ToArray())
                              Assert.Equal({"2", "3"}, {Valor(2, 1), Valor(2, 2)})
                              ' FF07 gives one byte an item: FF is 255 and 07 is 7.
                              Assert.Equal({"255", "7"}, {Valor(4, 1), Valor(4, 2)})
                              Assert.Equal("0B", Valor(6, 1))
                          Finally
                              ' Cleared in Finally so a failed assertion leaves no unstored
                              ' subscriber selected for the next test.
                              abonadoSeleccionado = Nothing
                          End Try
                      End Sub)
    End Sub
End Class
