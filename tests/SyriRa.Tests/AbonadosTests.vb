''' <summary>
''' Users, subscribers, the subscriber search and printing, opened from the main window.
''' </summary>
<Collection("Programa")>
Public Class AbonadosTests

    ' Fills abonadosForm as a user would for a new subscriber.
    Private Shared Sub NuevoAbonado(ByVal f As abonadosForm, ByVal apellido As String, ByVal nombre As String, ByVal conProvincia As Boolean, Optional ByVal codigo As String = "1A2B")
        ' Alta puts the form into new-record mode, so the fields typed below belong to a new
        ' subscriber; Ok at the end saves or refuses it, and any warning is answered by the
        ' caller's Respondiendo callback.
        f.Alta.PerformClick()
        f.TextApellido.Text = apellido : f.TextNombre.Text = nombre
        ' The default 1A2B is four hex digits, which is accepted; another test passes a five-digit
        ' code to see it refused.
        f.TextCodigo.Text = codigo
        f.ComboPanel.SelectedIndex = 0 : f.ComboConfiguracion.SelectedIndex = 0
        f.TextCalle.Text = "mitre" : f.TextNumero.Text = "12" : f.TextPiso.Text = "3" : f.TextDepto.Text = "B"
        f.TextLocalidad.Text = "tandil" : f.TextCP.Text = "7000" : f.TextTel1.Text = "4441234"
        ' The province is left unset when conProvincia is False, so a caller can check that a
        ' subscriber without one is not saved.
        If conProvincia Then f.ComboProvincia.SelectedIndex = 0
        ' Relation index 1 is the one the print test expects to appear as Policía in the contacts
        ' line.
        f.TextContacto1.Text = "juan vecino" : f.TextTelefono1.Text = "555" : f.ComboRelacion1.SelectedIndex = 1
        f.Ok.PerformClick()
    End Sub

    <Fact>
    Public Sub Usuarios_UnoNuevoSeGuardaYSeLee_YElLogueadoNoSePuedeBorrar()
        ' Filled with the titles of every form and message shown while the users window is open,
        ' in the order they appeared.
        Dim titulos As List(Of String) = Nothing
        Programa.EnUI(Sub()
                          titulos = Programa.Respondiendo(Sub(f)
                                                              Dim u = TryCast(f, usersForm)
                                                              ' Any window other than usersForm is a message box,
                                                              ' answered with Aceptar so its modal loop returns.
                                                              If u Is Nothing Then Programa.Aceptar(f) : Return
                                                              ' The logged-in user is shown selected; deleting it is refused.
                                                              u.Baja.PerformClick()
                                                              u.Alta.PerformClick()
                                                              ' Level index 1 is read back below as nivel 2.
                                                              u.ComboUsuario.Text = "operador" : u.TextPass.Text = "clave" : u.ComboNivel.SelectedIndex = 1
                                                              u.Ok.PerformClick()
                                                              ' A typed name that matches no user selects none: Baja and Editar do nothing.
                                                              u.ComboUsuario.Text = "nadie"
                                                              ' Both the text and SelectedIndex = -1 are set so
                                                              ' that no user is selected when Baja and Editar are
                                                              ' clicked.
                                                              u.ComboUsuario.SelectedIndex = -1
                                                              u.Baja.PerformClick()
                                                              u.Editar.PerformClick()
                                                              ' Ok stays disabled only if neither click put the
                                                              ' form into edit mode.
                                                              Assert.False(u.Ok.Enabled)
                                                              u.Close()
                                                          End Sub, Sub() Programa.Principal.MenuUsuarios.PerformClick())
                          ' The user list is reloaded before the asserts below look up what was
                          ' saved.
                          readUsers()
                      End Sub)
        ' Exactly one Error: the refused deletion of the logged-in user; the Baja with no
        ' selection shows nothing.
        Assert.Equal({" Usuarios", "Error"}, titulos.ToArray())
        Dim op = usuario.findUserByName(usuarios, "operador")
        Assert.Equal("clave", op.password)
        Assert.Equal(2, CInt(op.nivel))
        ' The logged-in admin is still present after the refused Baja.
        Assert.NotNull(usuario.findUserByName(usuarios, "admin"))
    End Sub

    <Fact>
    Public Sub Abonado_SeGuardaSeBuscaYQuedaSeleccionadoConSusValores_YSeImprimenSusDatos()
        ' Set by the timer below, on the UI thread, while the print form is still running its
        ' modal loop.
        Dim abiertaTrasAviso As Boolean
        Programa.EnUI(Sub()
                          Dim titulos = Programa.Respondiendo(Sub(f)
                                                    If TypeOf f Is abonadosForm Then
                                                        NuevoAbonado(f, "gómez", "ana maría", True)
                                                        ' Alta starts with an empty code, which the panel and configuration then fill.
                                                        Dim a = CType(f, abonadosForm)
                                                        ' A second Alta, after the first subscriber was
                                                        ' saved, checks how the code is filled for a new
                                                        ' record.
                                                        a.Alta.PerformClick()
                                                        Assert.Equal("", a.TextCodigo.Text)
                                                        a.ComboPanel.SelectedIndex = 0 : a.ComboConfiguracion.SelectedIndex = 0
                                                        ' The filled code is what leeCodigoAcceso gives for
                                                        ' the chosen configuration id and panel id, in that
                                                        ' argument order.
                                                        Assert.Equal(leeCodigoAcceso(configuraciones(0).id, paneles(0).id), a.TextCodigo.Text)
                                                        ' Cancelar drops this second record; Imprimir then
                                                        ' opens impresionAbonadoForm, which this same
                                                        ' callback handles in its ElseIf branch.
                                                        a.Cancelar.PerformClick()
                                                        a.Imprimir.PerformClick()
                                                        f.Close()
                                                    ElseIf TypeOf f Is impresionAbonadoForm Then
                                                        ' With nothing ticked it warns and stays open; a tick then prints and closes it.
                                                        Dim i = CType(f, impresionAbonadoForm)
                                                        i.CheckDatos.Checked = False
                                                        ' The warning shown here is the Error title in the
                                                        ' list asserted below.
                                                        i.Aceptar.PerformClick()
                                                        ' Aceptar has returned after the warning, but the
                                                        ' form is still in its modal loop; a 100 ms timer
                                                        ' lets that loop run before checking it stayed
                                                        ' visible and printing from inside it.
                                                        Dim luego As New Timer With {.Interval = 100}
                                                        AddHandler luego.Tick, Sub()
                                                                                   ' Stopped first so the tick runs once; a second tick
                                                                                   ' would press Aceptar again.
                                                                                   luego.Stop()
                                                                                   abiertaTrasAviso = i.Visible
                                                                                   i.CheckDatos.Checked = True
                                                                                   i.Aceptar.PerformClick()
                                                                               End Sub
                                                        luego.Start()
                                                    Else
                                                        Programa.Aceptar(f)
                                                    End If
                                                End Sub, Sub() Programa.Principal.MenuAbonados.PerformClick())
                          ' Order of windows: the subscribers form, the print form, the warning
                          ' for nothing ticked, then the print dialog.
                          Assert.Equal({" Abonados", " Impresión", "Error", "Print"}, titulos.ToArray())
                          Assert.True(abiertaTrasAviso)
                          ' Single fails if the subscriber was not saved or was saved twice.
                          Dim ab = abonados.Single(Function(a) a.apellido = "gómez")
                          ' Values of its own, stored before it is selected.
                          saveAbonadoValores(New configuracionValor With {.id_seccion = 4, .id_item = 1, .valor = "99", .id_estado = 0}, ab.id_abonado)
                          ' Cleared so that the selection asserted below can only come from the
                          ' search window.
                          abonadoSeleccionado = Nothing

                          ' Selected while another tab is up.
                          Programa.Principal.TabPanel.SelectedTab = Programa.Principal.TabPageMonitor
                          Programa.Respondiendo(Sub(f)
                                                    Dim b = TryCast(f, buscarForm)
                                                    ' Mixed case with an accented capital still matches
                                                    ' gómez, so the filter compares without regard to
                                                    ' case.
                                                    b.TextFiltro.Text = "gÓm"
                                                    ' The filter runs on Enter; its handler is invoked
                                                    ' by name through Programa.Evento.
                                                    Programa.Evento(b, "TextFiltro_KeyDown", New KeyEventArgs(Keys.Enter))
                                                    Assert.Equal(1, b.DataSearch.Rows.Count)
                                                    b.DataSearch.Rows(0).Selected = True
                                                    b.Ok.PerformClick()
                                                End Sub, Sub() Programa.Principal.BuscarAbonado.PerformClick())

                          With Programa.Principal
                              Assert.Same(ab, abonadoSeleccionado)
                              ' Surname upper-cased, given names in title case, joined by a comma.
                              Assert.Equal("GÓMEZ, Ana María", .TextAbonado.Text)
                              Assert.Equal("SR8 1.0", .TextPanel.Text)
                              Assert.Equal("Configuración de fábrica", .TextConfig.Text)
                              Assert.Equal("4441234", .TextTelefono.Text)
                              Assert.Same(paneles(0), panelSeleccionado)
                              ' Each grid shows its prepared columns once its tab is shown, and a tick stays.
                              .TabPanel.SelectedTab = .TabPageSecciones
                              ' Seven rows, one per section of the only panel, the same count the
                              ' startup test checks.
                              Assert.Equal(7, .DataSecciones.Rows.Count)
                              Assert.Equal({"Sección", "Descripción", "Leer", "Escribir"}, .DataSecciones.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                              .DataSecciones.Rows(0).Cells("Leer").Value = True
                              .TabPanel.SelectedTab = .TabPageEventos
                              ' Headers are sorted before comparing, so only the set of event
                              ' columns is checked, not their order.
                              Assert.Equal({"Evento", "Fecha", "ID", "Origen", "Parámetro"}, .DataEventos.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).OrderBy(Function(t) t))
                              .TabPanel.SelectedTab = .TabPageSecciones
                              Assert.True(CBool(.DataSecciones.Rows(0).Cells("Leer").Value))
                          End With
                          ' Only the one value saved before the selection is loaded, not the
                          ' configuration's sixteen.
                          Assert.Equal("99", ab.secciones.configuracionValores.Single().valor)

                          ' Each printed line's text is trimmed at the end, so trailing padding
                          ' does not matter to the comparison.
                          Dim lineas = imprimirDatosAbonado().Select(Function(l) l.text.TrimEnd()).ToArray()
                          ' Labels are padded to sixteen columns, as in ID: plus thirteen spaces,
                          ' and the address continuation starts at that column; names, street and
                          ' town are title-cased, and the configuration prints as Configuración De
                          ' Fábrica though the main window shows Configuración de fábrica.
                          Assert.Equal({"ABONADO: GÓMEZ, Ana María", "", "ID:             " & ab.id_abonado, "Panel:          SR8 1.0",
                                        "Configuración:  Configuración De Fábrica", "", "Dirección:      Mitre 12, Piso 3 Departamento B",
                                        "                Tandil (7000), Buenos Aires", "Teléfono:       4441234", "", "Contactos",
                                        "Juan Vecino (Policía): 555", "", "Observaciones", "", "", ""}, lineas)

                          ' Without values of its own, it starts from its configuration's.
                          deleteAbonadoValores(ab.id_abonado)
                          ' Accepting the search again reloads the selected subscriber's values,
                          ' now that it has none of its own.
                          Programa.Respondiendo(Sub(f) CType(f, buscarForm).Ok.PerformClick(), Sub() Programa.Principal.BuscarAbonado.PerformClick())
                          ' Sixteen, the same count as the factory configuration read at startup.
                          Assert.Equal(16, ab.secciones.configuracionValores.Count)
                      End Sub)
    End Sub

    <Fact>
    Public Sub Abonado_SinNombreOSinProvinciaNoSeGuarda()
        Programa.EnUI(Sub()
                          Dim antes = abonados.Count
                          Dim titulos = Programa.Respondiendo(Sub(f)
                                                                 If TypeOf f Is abonadosForm Then
                                                                     NuevoAbonado(f, "sinnombre", "", True)
                                                                     ' Cancelar after each refused Ok leaves the form
                                                                     ' ready for the next Alta.
                                                                     CType(f, abonadosForm).Cancelar.PerformClick()
                                                                     NuevoAbonado(f, "sinprovincia", "luis", False)
                                                                     CType(f, abonadosForm).Cancelar.PerformClick()
                                                                     ' A code of five hex digits is refused.
                                                                     NuevoAbonado(f, "codigolargo", "eva", True, "1A2B3")
                                                                     f.Close()
                                                                 Else
                                                                     Programa.Aceptar(f)
                                                                 End If
                                                             End Sub, Sub() Programa.Principal.MenuAbonados.PerformClick())
                          ' One Atención warning per refused subscriber: no name, no province,
                          ' code too long.
                          Assert.Equal({" Abonados", "Atención", "Atención", "Atención"}, titulos.ToArray())
                          ' Reloaded so the count compares what is stored, not the list kept in
                          ' memory.
                          readAbonados(False)
                          Assert.Equal(antes, abonados.Count)
                      End Sub)
    End Sub
End Class
