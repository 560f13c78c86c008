Imports System.IO

''' <summary>
''' Tests in the Programa collection share one running program and never run in parallel, so each
''' test restores the shared state it changes.
''' </summary>
<Collection("Programa")>
Public Class ArranqueTests

    <Fact>
    Public Sub Arranque_ExtraeLasBasesCargaLasListasYSoloAceptaLaClaveCorrecta()
        ' The wrong password was answered with the error message, the right one got in.
        Assert.Equal({" Ingrese usuario y contraseña", "Error de login"}, Programa.intentosLogin.ToArray())
        Programa.EnUI(Sub()
                          ' Both Access databases were extracted into APP_DB_PATH before the
                          ' login.
                          Assert.True(File.Exists(APP_DB_PATH & "data.mdb"))
                          Assert.True(File.Exists(APP_DB_PATH & "local.mdb"))
                          Assert.Equal("admin", currentUser.nombre)
                          Assert.Equal("admin", Programa.Principal.LoginState.Text)
                          Assert.Equal(1, paneles.Count)
                          Assert.Equal(7, paneles(0).secciones.Count)
                          Assert.Equal(8, seccion.findSeccionById(paneles(0).secciones, 1).seccionItems.Count)
                          Assert.True(configuraciones(0).soloLectura)
                          Assert.Equal(16, configuraciones(0).configuracionValores.Count)
                          ' The default link is Modem in DobleCall mode; the combo items carry a
                          ' leading space.
                          Assert.Equal(" Modem", Programa.Principal.ComboEnlace.Text)
                          Assert.Equal(" DobleCall", Programa.Principal.ComboModoEnlace.Text)
                      End Sub)
    End Sub

    <Fact>
    Public Sub Config_SeGuardaYSeLeeIgual_YLosValoresMalosNoRompenLaLectura()
        Dim archivo As String = Path.GetTempFileName()
        Programa.EnUI(Sub()
                          ' The globals are kept as strings and restored in Finally, since other
                          ' tests in the collection read them.
                          Dim antes = {lastUser, CStr(tipoEnlace), CStr(modoEnlace), numeroCOMM, CStr(puertoUDP)}
                          Try
                              lastUser = "operador" : tipoEnlace = tiposEnlace.IP : modoEnlace = modosEnlace.ESCUCHAR
                              numeroCOMM = "COM7" : puertoUDP = 8123
                              writeConfig(archivo)
                              ' defaultConfig resets the globals, so the asserts after readConfig
                              ' can only pass if the values came from the file.
                              defaultConfig()
                              readConfig(archivo)
                              Assert.Equal({"operador", "COM7"}, {lastUser, numeroCOMM})
                              Assert.Equal(tiposEnlace.IP, tipoEnlace)
                              Assert.Equal(modosEnlace.ESCUCHAR, modoEnlace)
                              Assert.Equal(8123, puertoUDP)

                              ' Unknown keys are skipped, absent keys keep their value, text gives port 0.
                              File.WriteAllLines(archivo, {"OTRA=1", "udp=abc", "", "comm"})
                              readConfig(archivo)
                              Assert.Equal(0, puertoUDP)
                              ' The bare comm line still sets numeroCOMM, to an empty string.
                              Assert.Equal("", numeroCOMM)
                              ' The file has no last-user key, so the value read in the first
                              ' round stays.
                              Assert.Equal("operador", lastUser)
                          Finally
                              ' CInt turns the saved strings back into the enum values.
                              lastUser = antes(0) : tipoEnlace = CInt(antes(1)) : modoEnlace = CInt(antes(2))
                              numeroCOMM = antes(3) : puertoUDP = CInt(antes(4))
                              File.Delete(archivo)
                          End Try
                      End Sub)
    End Sub

    <Fact>
    Public Sub BaseDeDatos_LosParametrosLleganEnOrdenYConSuTipo()
        Programa.EnUI(Sub()
                          ' id_abonado -1 with an empty codigo; after saving, id_abonado holds the
                          ' new id and the codigo read back equals that id.
                          Dim ab As New abonado With {.id_abonado = -1, .codigo = "", .apellido = "Pérez", .nombre = "Ana", .calle = "Mitre",
                              .numero = "12", .piso = "3", .depto = "B", .localidad = "Tandil", .cp = "7000", .tel1 = "111", .tel2 = "",
                              .ref_contacto1 = "r1", .tel_contacto1 = "t1", .ref_contacto2 = "r2", .tel_contacto2 = "t2",
                              .ref_contacto3 = "r3", .tel_contacto3 = "t3", .observaciones = "obs", .id_panel = 1, .id_configuracion = 1, .id_provincia = 1}
                          saveAbonado(ab)
                          ' The event refers to ab.id_abonado, which saveAbonado has just set.
                          Dim ev As New abonadoEvento With {.orden = -1, .id_abonado = ab.id_abonado, .id_evento = 2, .id_tipo = 1, .id_panel = 1,
                              .fecha = New Date(2024, 5, 6, 7, 8, 0), .parametro = 9}
                          saveEventos(ev)
                          Try
                              readAbonados(False)
                              Dim leido = abonados.Single(Function(a) a.id_abonado = ab.id_abonado)
                              ' Every text field has its own distinct value, so two parameters
                              ' bound in the wrong order would show up as swapped fields.
                              Assert.Equal({ab.id_abonado.ToString, "Pérez", "Ana", "Mitre", "12", "3", "B", "Tandil", "7000", "111", "", "r1", "t1", "r2", "t2", "r3", "t3", "obs"},
                                           {leido.codigo, leido.apellido, leido.nombre, leido.calle, leido.numero, leido.piso, leido.depto, leido.localidad, leido.cp,
                                            leido.tel1, leido.tel2, leido.ref_contacto1, leido.tel_contacto1, leido.ref_contacto2, leido.tel_contacto2,
                                            leido.ref_contacto3, leido.tel_contacto3, leido.observaciones})
                              Assert.Equal(1, leido.id_provincia)

                              readEventosAbonados(ab)
                              Dim evLeido = abonadosEventos.Single()
                              Assert.Equal(New Date(2024, 5, 6, 7, 8, 0), evLeido.fecha)
                              Assert.Equal({2, 1, 9}, {CInt(evLeido.id_evento), CInt(evLeido.id_tipo), CInt(evLeido.parametro)})
                          Finally
                              ' Removed again, the event first, so later tests in the collection
                              ' do not see them.
                              deleteEvento(ev)
                              deleteAbonado(ab)
                              readAbonados(False)
                          End Try
                      End Sub)
    End Sub
End Class
