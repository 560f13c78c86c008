Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The IP link to the panel and the monitor commands, run against the panel stand-in (or a bare
''' UDP peer) on loopback.
''' </summary>
<Collection("Programa")>
Public Class EnlaceTests
    Private Const PUERTO As Integer = 8765

    ' Pumps the UI until condicion holds, for at most segundos.
    Private Shared Sub Esperar(ByVal condicion As Func(Of Boolean), Optional ByVal segundos As Integer = 15)
        Dim limite = DateTime.Now.AddSeconds(segundos)
        Do Until condicion()
            If DateTime.Now > limite Then Throw New TimeoutException("no llegó: " & Programa.Principal.StatusComunicacion.Text & " / " & Programa.Principal.LabelComandos.Text)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' The colour a LED shows, as one of the named colours of the LED images.
    Private Shared Function Led(ByVal p As PictureBox) As Color
        Dim argb As Integer = CType(p.BackgroundImage, Bitmap).GetPixel(8, 8).ToArgb()
        Return {Color.Lime, Color.Red, Color.Yellow, Color.Gray}.FirstOrDefault(Function(c) c.ToArgb() = argb)
    End Function

    ' Selects a subscriber, picks the IP link on the test port and connects, as a user would.
    Private Shared Sub Conectar()
        With Programa.Principal
            abonadoSeleccionado = New abonado With {.id_abonado = 9999, .id_panel = 1, .id_configuracion = 1}
            .ComboEnlace.SelectedItem = " IP"
            .NumericUDP.Value = PUERTO
            .BotonConectar.PerformClick()
            Assert.Equal("UDP: escuchando puerto...", .StatusComunicacion.Text)
            Assert.True(.BotonComandoUDP.Enabled)
        End With
    End Sub

    Private Shared Sub Desconectar()
        With Programa.Principal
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
        panel.desfase = TimeSpan.FromDays(3)
        panel.Iniciar()
        Try
            Programa.EnUI(Sub()
                              Conectar()
                              With Programa.Principal
                                  Esperar(Function() .StatusComunicacion.Text = "UDP: conectado" AndAlso Led(.Panel_Listo) = Color.Lime)
                                  Assert.True(.TabPageMonitor.Enabled)
                                  Dim t = DateTime.Now.AddDays(3)
                                  Assert.StartsWith(t.Day & "/" & t.Month & "/" & (t.Year Mod 100).ToString("00") & ", ", .LabelHora.Text)
                                  Assert.Equal(tiposEnlace.IP, configModule.tipoEnlace)
                                  Assert.Equal(PUERTO, puertoUDP)
                              End With
                              Desconectar()
                              Assert.Equal(Color.Gray, Led(Programa.Principal.Panel_Listo))
                          End Sub)
        Finally
            panel.Detener()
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

                                  .ComboArmar.SelectedIndex = 2
                                  .BotonArmar.PerformClick()
                                  Esperar(Function() Led(.Panel_Armado) = Color.Red AndAlso Led(.Panel_ArmadoModoPresente) = Color.Red)
                                  .BotonDesarmar.PerformClick()
                                  Esperar(Function() Led(.Panel_Armado) = Color.Gray AndAlso Led(.Panel_Listo) = Color.Lime)
                                  .BotonPanico.PerformClick()
                                  Esperar(Function() Led(.Panel_Sirena) = Color.Red)

                                  .botonEscribirHora.PerformClick()
                                  Esperar(Function() .LabelHora.Text.StartsWith(DateTime.Now.Day & "/" & DateTime.Now.Month & "/"))
                                  Assert.True(Math.Abs(panel.desfase.TotalMinutes) < 2)

                                  Programa.Clic(.ProgramarExclusion3)
                                  Esperar(Function() Led(.ZonaExcluida3) = Color.Yellow)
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
End Class
