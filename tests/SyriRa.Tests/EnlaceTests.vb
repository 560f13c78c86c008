Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The IP link to the panel and the monitor commands, run against the panel stand-in (or a bare
''' UDP peer) on loopback.
''' </summary>
<Collection("Programa")>
Public Class EnlaceTests
    ''' <summary>
    ''' The UDP port the program listens on, set through NumericUDP and used by PanelSimulado and
    ''' the bare peer.
    ''' </summary>
    Private Const PUERTO As Integer = 8765

    ' Pumps the UI until condicion holds, for at most segundos.
    Private Shared Sub Esperar(ByVal condicion As Func(Of Boolean), Optional ByVal segundos As Integer = 15)
        ' Runs on the UI thread, so DoEvents is what lets replies and timers be handled meanwhile;
        ' the 20 ms sleep keeps the loop from spinning, and on timeout the message carries the
        ' status and command labels.
        Dim limite = DateTime.Now.AddSeconds(segundos)
        Do Until condicion()
            If DateTime.Now > limite Then Throw New TimeoutException("no llegó: " & Programa.Principal.StatusComunicacion.Text & " / " & Programa.Principal.LabelComandos.Text)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' The colour a LED shows, as one of the named colours of the LED images.
    Private Shared Function Led(ByVal p As PictureBox) As Color
        ' Pixel (8, 8) of the LED image is taken as its colour and compared by ARGB with the four
        ' colours; any other colour gives Color.Empty, which matches none, so a wait keeps
        ' polling.
        Dim argb As Integer = CType(p.BackgroundImage, Bitmap).GetPixel(8, 8).ToArgb()
        Return {Color.Lime, Color.Red, Color.Yellow, Color.Gray}.FirstOrDefault(Function(c) c.ToArgb() = argb)
    End Function

    ' Selects a subscriber, picks the IP link on the test port and connects, as a user would.
    Private Shared Sub Conectar()
        ' Replies and timeouts of an earlier link still queued for the window are handled first.
        For i As Integer = 1 To 30
            ' Thirty rounds of 10 ms, about 300 ms of pumping.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
        With Programa.Principal
            ' A selected subscriber with panel 1 and configuration 1, cleared again in
            ' Desconectar.
            abonadoSeleccionado = New abonado With {.id_abonado = 9999, .id_panel = 1, .id_configuracion = 1}
            .TabPanel.SelectedTab = .TabPageMonitor
            .ComboEnlace.SelectedItem = " IP"
            .NumericUDP.Value = PUERTO
            .BotonConectar.PerformClick()
            ' Listening is reported at once; connected comes only after the panel side speaks, so
            ' callers wait for it.
            Assert.Equal("UDP: escuchando puerto...", .StatusComunicacion.Text)
            Assert.True(.BotonComandoUDP.Enabled)
        End With
    End Sub

    Private Shared Sub Desconectar()
        With Programa.Principal
            ' The same button connects and disconnects; afterwards the monitor tab is disabled and
            ' the link combo usable again.
            .BotonConectar.PerformClick()
            Assert.Equal("UDP: desconectado", .StatusComunicacion.Text)
            Assert.Equal("Conectar", .BotonConectar.Text)
            Assert.False(.TabPageMonitor.Enabled)
            Assert.True(.ComboEnlace.Enabled)
            abonadoSeleccionado = Nothing
        End With
    End Sub

    <Fact>
    Public Sub Enlace_ConectaPorUdpMuestraHoraYEstado_YDesconecta()
        Dim panel As New PanelSimulado("127.0.0.1", PUERTO)
        ' The panel's clock runs three days ahead, so the date shown must be three days from now.
        panel.desfase = TimeSpan.FromDays(3)
        panel.Iniciar()
        Try
            Programa.EnUI(Sub()
                              ' The interface on the USB port, with no device plugged, does not open.
                              Dim comm = numeroCOMM
                              numeroCOMM = "USB"
                              abonadoSeleccionado = New abonado With {.id_abonado = 9999, .id_panel = 1, .id_configuracion = 1}
                              Programa.Principal.ComboEnlace.SelectedItem = " Interface"
                              ' Exactly one Error dialog, answered with Aceptar, and the modem
                              ' stays DESCONECTADO.
                              Assert.Equal({"Error"}, Programa.Respondiendo(AddressOf Programa.Aceptar, Sub() Programa.Principal.BotonConectar.PerformClick()).ToArray())
                              Assert.Equal(modem.estadosModem.DESCONECTADO, modemIns.estadoModem)
                              ' The port name is put back before the IP link is tried.
                              numeroCOMM = comm
                              Conectar()
                              With Programa.Principal
                                  Esperar(Function() .StatusComunicacion.Text = "UDP: conectado" AndAlso Led(.Panel_Listo) = Color.Lime)
                                  Assert.True(.TabPageMonitor.Enabled)
                                  Dim t = DateTime.Now.AddDays(3)
                                  ' Date shown as day/month/two-digit year with no leading zeros,
                                  ' then a comma and a space.
                                  Assert.StartsWith(t.Day & "/" & t.Month & "/" & (t.Year Mod 100).ToString("00") & ", ", .LabelHora.Text)
                                  Assert.Equal(tiposEnlace.IP, configModule.tipoEnlace)
                                  Assert.Equal(PUERTO, puertoUDP)
                              End With
                              Desconectar()
                              Assert.Equal(Color.Gray, Led(Programa.Principal.Panel_Listo))
                          End Sub)
        Finally
            panel.Detener()
            ' Closes the modem only if a failed assert left the link open, so the next test starts
            ' disconnected.
            Programa.EnUI(Sub() If modemIns.estadoModem <> modem.estadosModem.DESCONECTADO Then cierraModem())
        End Try
    End Sub

    <Fact>
    Public Sub Monitor_CadaComandoCambiaLaCentralYSeVeEnLosLeds()
        Dim panel As New PanelSimulado("127.0.0.1", PUERTO)
        panel.desfase = TimeSpan.FromDays(3)
        panel.Iniciar()
        Try
            Programa.EnUI(Sub()
                              Conectar()
                              With Programa.Principal
                                  Esperar(Function() .StatusComunicacion.Text = "UDP: conectado" AndAlso Led(.Panel_Listo) = Color.Lime)

                                  ' Arming with index 2 lights both the armed and the present-mode
                                  ' LEDs.
                                  .ComboArmar.SelectedIndex = 2
                                  .BotonArmar.PerformClick()
                                  Esperar(Function() Led(.Panel_Armado) = Color.Red AndAlso Led(.Panel_ArmadoModoPresente) = Color.Red)
                                  .BotonDesarmar.PerformClick()
                                  Esperar(Function() Led(.Panel_Armado) = Color.Gray AndAlso Led(.Panel_Listo) = Color.Lime)
                                  .BotonPanico.PerformClick()
                                  Esperar(Function() Led(.Panel_Sirena) = Color.Red)

                                  .botonEscribirHora.PerformClick()
                                  Esperar(Function() .LabelHora.Text.StartsWith(DateTime.Now.Day & "/" & DateTime.Now.Month & "/"))
                                  ' Writing the time sets the panel clock to now, so the three-day
                                  ' offset falls under two minutes.
                                  Assert.True(Math.Abs(panel.desfase.TotalMinutes) < 2)

                                  Programa.Clic(.ProgramarExclusion3)
                                  Esperar(Function() Led(.ZonaExcluida3) = Color.Yellow)
                                  ' Excluding zone 3 leaves 4 in the panel's mask, 1 shifted left
                                  ' by 2; PGM3 below also gives 4, while the partition is stored
                                  ' as its number, 2.
                                  Assert.Equal(4US, panel.zonasExcluidas)
                                  Programa.Clic(.ProgramarPGM3)
                                  Esperar(Function() Led(.PGM3) = Color.Lime)
                                  Assert.Equal(4, CInt(panel.pgm))
                                  Programa.Clic(.ProgramarParticion2)
                                  Esperar(Function() Led(.Particion2) = Color.Lime AndAlso Led(.Particion1) = Color.Gray)
                                  Assert.Equal(2, CInt(panel.particion))
                              End With
                              Desconectar()
                          End Sub)
        Finally
            panel.Detener()
            Programa.EnUI(Sub() If modemIns.estadoModem <> modem.estadosModem.DESCONECTADO Then cierraModem())
        End Try
    End Sub
    ' A reply frame as a panel sends it: letter-coded bytes and their checksum.
    Private Shared Function Trama(ByVal ParamArray bytes As Integer()) As String
        ' Checksum byte: (256 - sum Mod 256) Mod 256, so all bytes add up to a multiple of 256;
        ' for 10, 5, 10, 20, 6, 24 the sum is 75 and the checksum 181.
        Dim todos = bytes.Concat({(256 - bytes.Sum() Mod 256) Mod 256})
        ' Each byte becomes two letters, A plus its high nibble then A plus its low nibble: 10
        ' gives AK and 181 (B5) gives LF; the frame starts with a colon and ends with CR.
        Return ":" & String.Concat(todos.Select(Function(b) Chr(&H41 + (b >> 4)) & Chr(&H41 + (b And &HF)))) & vbCr
    End Function

    <Fact>
    Public Sub Tramas_CodificadasConChecksum_LaMalaSeDescarta_YLaColaSoloAvanzaConLaRespuestaEsperada()
        ' Port 0 binds the peer to any free port; the program answers this peer once it has sent
        ' CONNECT IP.
        Using par As New UdpClient(0)
            Dim central As New IPEndPoint(IPAddress.Loopback, PUERTO)
            ' The program answers from the UI thread, which keeps pumping meanwhile.
            Dim recibir = Function()
                              Esperar(Function() par.Available > 0)
                              Return Text.Encoding.ASCII.GetString(par.Receive(New IPEndPoint(IPAddress.Any, 0)))
                          End Function
            ' ASCII gives one byte per character, so t.Length is the byte count.
            Dim enviar = Sub(t As String) par.Send(Text.Encoding.ASCII.GetBytes(t), t.Length, central)
            Try
                Programa.EnUI(Sub()
                                  Conectar()
                                  With Programa.Principal
                                      enviar("CONNECT IP" & vbCr)
                                      Esperar(Function() .StatusComunicacion.Text = "UDP: conectado")
                                      ' Read the time: code 0800, model 03, command 0A; 08+00+03+0A+EB = 100.
                                      Assert.Equal(":AIAAADAKOL" & vbCr, recibir())

                                      Dim buena As String = Trama(&HA, 5, 10, 20, 6, 24)
                                      ' The last checksum letter is swapped for another, A or B,
                                      ' so the frame's sum fails; for the frame above, F becomes
                                      ' A.
                                      enviar(buena.Substring(0, buena.Length - 2) & If(buena.EndsWith("A" & vbCr), "B", "A") & vbCr)
                                      ' A frame whose checksum fails is dropped.
                                      For i = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(10) : Next
                                      Assert.Equal("Leyendo hora...", .LabelHora.Text)

                                      ' A valid status reply while the time is expected: shown, but the time read is sent again.
                                      enviar(Trama(&H2, &H5, &H0, &H2, &H1, &H0, &H0, &H1, &H98, &H41, &H2))
                                      Esperar(Function() Led(.ZonaViolada1) = Color.Red)
                                      Assert.Equal(":AIAAADAKOL" & vbCr, recibir())
                                      Assert.Equal({Color.Red, Color.Gray, Color.Red}, {Led(.ZonaViolada1), Led(.ZonaViolada2), Led(.ZonaViolada3)})
                                      Assert.Equal({Color.Yellow, Color.Yellow}, {Led(.ZonaExcluida2), Led(.ZonaExcluida9)})
                                      Assert.Equal({Color.Red, Color.Lime, Color.Red, Color.Lime, Color.Lime}, {Led(.Panel_Armado), Led(.Panel_Listo), Led(.Panel_Sistema), Led(.PGM2), Led(.PGM3)})
                                      Assert.Equal(Color.Lime, Led(.Particion3))

                                      ' The expected reply advances the queue to the status read.
                                      enviar(Trama(&HA, 5, 10, 20, 6, 24))
                                      ' Bytes 5, 10, 20, 6, 24 after the command show as 20/6/24,
                                      ' 10:05hs.: day, month and year, then hour and minute.
                                      Esperar(Function() .LabelHora.Text = "20/6/24, 10:05hs.")
                                      Assert.Equal(":AIAAADACPD" & vbCr, recibir())
                                      enviar(Trama(&H2, 0, 0, 0, 0, 0, 0, 0, 8))
                                      ' With the queue empty the program polls the status, then the faults.
                                      Assert.Equal(":AIAAADACPD" & vbCr, recibir())
                                      enviar(Trama(&H2, 0, 0, 0, 0, 0, 0, 0, 8))
                                      Assert.Equal(":AIAAADAMOJ" & vbCr, recibir())
                                      ' Fault reply; the LEDs below show faults 1, 3 and 16 set
                                      ' and the general fault LED on.
                                      enviar(Trama(&HC, &H5, &H80, 0, 0, 0, 0, 0, &H28))
                                      Esperar(Function() Led(.Falla3) = Color.Red)
                                      Assert.Equal({Color.Red, Color.Gray, Color.Red, Color.Red, Color.Red}, {Led(.Falla1), Led(.Falla2), Led(.Falla3), Led(.Falla16), Led(.Panel_Fallas)})

                                      ' A reply that arrives just before Desconectar is not handled: nothing more is sent.
                                      Assert.Equal(":AIAAADACPD" & vbCr, recibir())
                                      enviar(Trama(&H2, 0, 0, 0, 0, 0, 0, 0, 8))
                                      ' Sleeping without pumping keeps the UI thread from handling
                                      ' the reply before Desconectar runs.
                                      Threading.Thread.Sleep(300)
                                      Desconectar()
                                      ' About one second of pumping after disconnecting; nothing
                                      ' may reach the peer, and the commands label must be empty.
                                      For i = 1 To 50 : Application.DoEvents() : Threading.Thread.Sleep(20) : Next
                                      Assert.Equal(0, par.Available)
                                      Assert.Equal({"", "Conectar"}, {.LabelComandos.Text, .BotonConectar.Text})
                                      Assert.Equal(Color.Gray, Led(.Panel_Listo))
                                  End With
                              End Sub)
            Finally
                ' Disconnects only if the link is still up after a failure, leaving the program
                ' disconnected for later tests.
                Programa.EnUI(Sub() If modemIns.estadoModem <> modem.estadosModem.DESCONECTADO Then Desconectar())
            End Try
        End Using
    End Sub
End Class
