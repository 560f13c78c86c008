' Runs the dialogue with an alarm panel over a modem, interface or UDP link. It sends short hex
' commands, then decodes the panel's replies into LED states, stored events and section data, and
' steps a shared command queue. Control enters through the link's events. Each reply is decoded by
' its three-character code and checked against the code the last sender stored in
' respuestaEsperada. On a match, the head of mandarComandos is sent and removed; otherwise the
' last command is sent again. When the queue is empty it refills with status and fault reads, so
' an open link keeps polling. Link state changes update the status line, dial the subscriber and
' start the first exchange on connect.
Namespace SyriRa
Module modComunicaciones

    ''' <summary>
    ''' The one link object. Its respuestaModem, timeoutModem, errorRespuestaModem and
    ''' estadoModemCambio events are handled below, and every command in this module goes out
    ''' through it.
    ''' </summary>
    Public WithEvents modemIns As New modem
    ''' <summary>
    ''' Timeouts passed to mandarComando. The short one covers status, fault, event, clock and
    ''' control commands. The long one covers section reads and writes and the ATD probe.
    ''' </summary>
    Public Const TIMEOUT_CORTO As Integer = 5000
    Public Const TIMEOUT_LARGO As Integer = 10000
    ''' <summary>
    ''' Start address of the latest section read, set by leerSeccion and leerDireccion.
    ''' </summary>
    Private ultimaDireccionLeida As Integer
    ''' <summary>
    ''' Ids of the sections bundled into the last read, joined with "/" in address order. The ":00"
    ''' reply is split back into sections by walking this list, so it must match the request that
    ''' was sent.
    ''' </summary>
    Private ultimaSeccionLeida As String
    ''' <summary>
    ''' Same "/" list for the last bundled write; it is only handed to mainForm.seccionEscrita when
    ''' ":01" arrives.
    ''' </summary>
    Private ultimaSeccionEscrita As String
    ''' <summary>
    ''' Reply code, such as ":02", that the command just sent should produce. Each sender sets it
    ''' before calling mandarComando, and the reply handler treats any other code as a failed step.
    ''' </summary>
    Private respuestaEsperada As String = ""
    ''' <summary>
    ''' Partition 1-4 that programarParticion sends, lowered by one.
    ''' </summary>
    Public partProgram As Byte
    ''' <summary>
    ''' Sixteen-bit words decoded from the latest status or fault reply. Bit 0 stands for item 1 and
    ''' bit 15 for item 16.
    ''' </summary>
    Public zonaVioladas As UInt16
    Public memoriaVioladas As UInt16
    Public fallas As UInt16
    Public status As UInt16
    ''' <summary>
    ''' PGM bits from the latest argument tagged 01; a reply with no such argument leaves the old
    ''' value.
    ''' </summary>
    Public estadoPGM As UInt16
    ''' <summary>
    ''' Partition from the latest status or fault reply, 1-4; it is reset to 1 before each reply's
    ''' arguments are read.
    ''' </summary>
    Public particion As Byte
    Public zonaExcluidas As UInt16
    ''' <summary>
    ''' Zones to exclude as a bit mask; programarExclusiones sends it low byte first.
    ''' </summary>
    Public zonaExluir As UInt16
    Public pgmProgram As Byte
    ''' <summary>
    ''' PGM bit mask that programarPgms sends as its one-byte argument.
    ''' </summary>
    Public pgmProgramar As Byte
    ''' <summary>
    ''' Pending work as text: a bare name such as "LEER_STATUS", or a name with arguments after
    ''' colons such as "LEER_SECCION:id" or "ESCRIBIR_SECCION:id:data". The head is the next command
    ''' to send, and it is removed only after the reply handler has sent it.
    ''' </summary>
    Public mandarComandos As New List(Of String)

    ''' <summary>
    ''' Returns the serial port names the system reports, or an empty array when there are none.
    ''' </summary>
    Public Function buscaPuertos() As String()
        Dim puertos As New List(Of String)

        If (IO.Ports.SerialPort.GetPortNames IsNot Nothing) Then
            puertos.AddRange(IO.Ports.SerialPort.GetPortNames)
        End If

        Return puertos.ToArray
    End Function

    ''' <summary>
    ''' Opens the link with the COM number and UDP port from configModule and returns the link's
    ''' success flag.
    ''' </summary>
    Public Function conectaModem() As Boolean
        Return modemIns.conecta(configModule.numeroCOMM, configModule.puertoUDP)
    End Function

    Public Sub cierraModem()
        modemIns.desconecta()
    End Sub

    ''' <summary>
    ''' Runs for every reply from the panel. The first Select decodes the reply into the globals,
    ''' LEDs, event store or section data. The second shows or hides the error label. The code is
    ''' then compared with respuestaEsperada, and only a match lets the queue advance. Decoding
    ''' happens before that check, so an unrequested reply still updates the display but causes the
    ''' last command to be sent again.
    ''' </summary>
    Private Sub modem_respuestaModem(ByVal datos As String) Handles modemIns.respuestaModem
        ' While the form is disabled, or once the link is closed (a reply still on its way when
        ' Desconectar was pressed), a reply is dropped entirely: no queue step, no resend, no
        ' timer restart.
        If mainForm.Enabled = False OrElse modemIns.estadoModem = modem.estadosModem.DESCONECTADO Then
            Exit Sub
        End If

        Dim comando As String
        ' Starts False and becomes True only in a case that decoded its reply; short replies leave
        ' it False, so the command is repeated.
        Dim comandoOK As Boolean = False

        ' A code is a colon and two hex digits, so a reply shorter than three characters is
        ' compared whole and matches no case.
        If (datos.Length > 2) Then
            comando = datos.Substring(0, 3)
        Else
            comando = datos
        End If

        ' Marcamos lectura action en el Timer de lectura/escritura
        With mainForm.TimerRx
            .Tag = "RX"
            ' The interval is 100 ms. The timer is re-armed with Tag "RX" on every reply that gets
            ' past the check above.
            .Interval = &H64
            .Enabled = True
        End With

        ' Procesamos segun el código de la repuesta del modem
        Select Case comando.ToUpper

            Case ":0D"
                Dim ev As abonadoEvento
                Dim idEvent As Byte
                Dim securidadEvento As Short
                Dim codEvto() As Byte = {0, 0, 0, 0}
                Dim dir As UShort = 3  ' La dirección relativa comienza en 3 porque datos = :0D...
                ' :0D => enviado por el modem
                ' tttt => 4 bytes que contienen la hora y la fecha del evento

                Dim registro As Byte = 0
                ' Up to four records of 12 hex characters each: the event id, the low byte of the
                ' parameter, then the four time bytes codEvto(0) to codEvto(3).
                For registro = 0 To 3 'Cantidad de registros de eventos
                    ' A record is decoded only if all 12 of its characters fit before the two
                    ' trailing checksum characters. A short record sets registro back to 0, so the
                    ' code after the loop treats the log as read to the end.
                    If Len(datos) - 2 >= dir + 12 Then
                        idEvent = Val("&H" & datos.Substring(dir, 2)) : dir += 2
                        securidadEvento = Val("&H" & datos.Substring(dir, 2)) : dir += 2
                        codEvto(0) = Val("&H" & datos.Substring(dir, 2)) : dir += 2
                        codEvto(1) = Val("&H" & datos.Substring(dir, 2)) : dir += 2
                        codEvto(2) = Val("&H" & datos.Substring(dir, 2)) : dir += 2
                        codEvto(3) = Val("&H" & datos.Substring(dir, 2)) : dir += 2

                        ' Year is 2000 plus bits 7-1 of byte 3. Month is bit 0 of byte 3 followed
                        ' by bits 7-5 of byte 2, and day is bits 4-0 of byte 2. Hour is bits 7-3
                        ' of byte 1, and minute is bits 2-0 of byte 1 followed by bits 7-5 of byte
                        ' 0. Example: byte 3 with its low bit set and byte 2 = &H45 give month 8 +
                        ' 2 = 10 and day 5. Byte 1 = &H71 and byte 0 = &HA5 give hour 14 and
                        ' minute 8 + 5 = 13.
                        Dim bAno As Integer = ((codEvto(3) And &HFE) >> 1) + &H7D0
                        Dim bMes As Integer = ((codEvto(3) And &H1) << 3) + ((codEvto(2) And &HE0) >> 5)
                        Dim bDia As Integer = codEvto(2) And &H1F
                        Dim bHora As Integer = (codEvto(1) And &HF8) >> 3
                        Dim bMin As Integer = ((codEvto(1) And &H7) << 3) + ((codEvto(0) And &HE0) >> 5)

                        ' Bits 1-0 of byte 0 extend the parameter to ten bits, and bits 4-2 add
                        ' thousands. A parameter byte of &H10 with byte 0 = &HA5 gives 16 + 256 +
                        ' 1000 = 1272.
                        securidadEvento += (codEvto(0) And &H3) << 8

                        securidadEvento += ((codEvto(0) And &H1C) >> 2) * 1000

                        ' A record with an impossible date or time is dropped without error. It
                        ' still counts toward the four, so it does not end the read.
                        If bMes >= 1 AndAlso bMes <= 12 AndAlso bDia >= 1 AndAlso bDia <= DateTime.DaysInMonth(bAno, bMes) AndAlso bHora < 24 AndAlso bMin < 60 Then
                            'Crea el nuevo evento
                            ev = New abonadoEvento

                            ev.id_abonado = abonadoSeleccionado.id_abonado
                            ' Bit 7 of the id sets the type (1 when set, 0 when clear), and the
                            ' low seven bits give the event number. For example, &H85 gives type
                            ' 1, event 5.
                            ev.id_evento = idEvent And &H7F
                            ev.id_panel = abonadoSeleccionado.id_panel
                            ev.parametro = securidadEvento

                            If idEvent > &H7F Then
                                ev.id_tipo = 1
                            Else
                                ev.id_tipo = 0
                            End If
                            ev.fecha = New DateTime(bAno, bMes, bDia, bHora, bMin, 0)

                            'Guarda el nuevo evento
                            databaseModule.saveEventos(ev)
                        End If
                    Else
                        registro = 0
                        Exit For
                    End If
                Next

                ' Si aun pueden haber más eventos por leer, mandamos otro comando leer eventos
                If registro > 0 Then
                    agregarComando("LEER_EVENTOS")
                Else
                    databaseModule.verificaMaximaCantidadEventos()
                    mainForm.LeerEventos.Enabled = True
                End If

                ' The event list is refreshed after every batch, whether or not more batches
                ' follow.
                mainForm.actualizaListaEventos()
                comandoOK = True

            Case ":00"
                ' Five characters are the code plus the checksum. A reply without data leaves
                ' comandoOK False, so the read is repeated.
                If datos.Length < 5 Then
                    Exit Select
                End If

                ' Cargamos los valores de la sección en el abonado
                Dim pan As panel
                Dim sec As seccion

                If abonadoSeleccionado IsNot Nothing Then
                    ' Data is loaded only when a subscriber is selected and its panel is found;
                    ' otherwise the reply is still treated as a successful read.
                    pan = panel.findPanelById(paneles, abonadoSeleccionado.id_panel)

                    If pan IsNot Nothing Then
                        ' Eliminamos los caracteres de la cabecera :00
                        datos = datos.Remove(0, 3)

                        ' Eliminamos los caracteres de la cola XX
                        datos = datos.Remove(datos.Length - 2, 2)

                        ' The reply carries no address: it holds the sections of the last read, the
                        ' ones named in ultimaSeccionLeida, one after the other, each with its own
                        ' bytes (types 4 and 5 count their length in hex characters).
                        For Each id As String In ultimaSeccionLeida.Split("/"c)
                            sec = seccion.findSeccionById(pan.secciones, Val(id))
                            If sec Is Nothing Then Exit For
                            Dim largo As Integer = sec.longitud
                            If sec.tipo = 4 Or sec.tipo = 5 Then largo = largo / 2
                            ' If the reply runs out, the section that does not fit and every
                            ' section after it keep their old values.
                            If datos.Length < largo * 2 Then Exit For
                            ' Each byte takes two hex characters, so an 8-byte section consumes 16
                            ' characters from the front of datos.
                            abonadoSeleccionado.secciones.cargaDataSeccion(datos.Substring(0, largo * 2), sec, True)
                            datos = datos.Substring(largo * 2)
                        Next
                    End If
                End If

                ' The form is told which sections were read even when nothing could be loaded.
                mainForm.seccionLeida(ultimaSeccionLeida)
                comandoOK = True

            Case ":01"
                ' The write reply carries nothing to decode; its code alone confirms the write.
                mainForm.seccionEscrita(ultimaSeccionEscrita)
                comandoOK = True

            ' These five codes share one layout: four words, then tagged one-byte arguments up to
            ' the checksum.
            Case ":02", ":03", ":04", ":07", ":0B"
                ' :02 la central está armada en modo AUSENTE / :03 la central está armada en modo PRESENTE
                ' :04 la central está desarmada

                If datos.Length < 19 Then
                    Exit Select
                End If

                ' Los valores que nos interesan los transformamos a vars
                ' Zonas violadas
                zonaVioladas = CUShort("&H" & datos.Substring(5, 2) + Right("00" & datos.Substring(3, 2), 2))
                ' Zonas excluidas/anuladas
                zonaExcluidas = CUShort("&H" & datos.Substring(9, 2) + Right("00" & datos.Substring(7, 2), 2))
                ' Memoria de robo
                memoriaVioladas = CUShort("&H" & datos.Substring(13, 2) + Right("00" & datos.Substring(11, 2), 2))
                ' Status
                status = CUShort("&H" & datos.Substring(17, 2) + Right("00" & datos.Substring(15, 2), 2))

                Dim index As UShort = 19 ' Posición en la cadena datos del primer argumento que viene indicando el PGM y la partición activa
                ' Argumentos

                particion = 1
                Do While Len(datos) - 2 > index ' La última pareja de bytes (2 bytes) contiene el checksum
                    ' Los argumentos pueden sucederse en cualquier orden
                    Dim arg As Byte = Val("&H" & datos.Substring(index, 2))
                    ' The top two bits tag each argument. Tag 01 carries PGM bits, tag 00 carries
                    ' a zero-based partition, and other tags are skipped. For example, &H42 sets
                    ' estadoPGM to 2 (PGM4 lit), and &H02 sets particion to 3.
                    Select Case arg And &HC0 ' 11000000
                        Case &H40 ' 01000000
                            estadoPGM = arg And &H3F  ' 00111111
                            index += 2
                        Case 0
                            particion = arg And &H3F  ' 00111111
                            particion += 1
                            index += 2
                        Case Else
                            index += 2
                    End Select
                Loop

                ' Excluded zones are shown without clearing the ProgramarExclusion LEDs, then
                ' violated zones, theft memory, and finally the panel status with its PGMs and
                ' partition.
                zonasExcluidas(zonaExcluidas, False)
                zonasVioladas(zonaVioladas)
                memoriasVioladas(memoriaVioladas)
                estadoPanel(status, estadoPGM, particion, False)
                comandoOK = True

            Case ":0A", ":08"
                Dim ho, mi, di, mes, an As String
                ' :0A => hora 
                ' :08 => la hora ha sido actualizada
                If datos.Length < 13 Then
                    Exit Select
                End If

                ' Fields come as minute, hour, day, month and two-digit year, the same order
                ' escribirHora sends. Val turns each hex pair into a decimal string, so hour &H0E
                ' is shown as 14.
                mi = Val("&H" & datos.Substring(3, 2))
                ho = Val("&H" & datos.Substring(5, 2))
                di = Val("&H" & datos.Substring(7, 2))
                mes = Val("&H" & datos.Substring(9, 2))
                an = Val("&H" & datos.Substring(11, 2))

                ' Shown as day/month/yy, h:mm followed by "hs.". Only the minute and year are
                ' padded to two digits.
                mainForm.LabelHora.Text = di & "/" & mes & "/" & Right("00" & an, 2) & ", " & ho & ":" & Right("00" & mi, 2) & "hs."
                comandoOK = True
            Case ":0C"
                If datos.Length < 19 Then
                    Exit Select
                End If

                ' Same layout as the status reply, except the first word holds sixteen fault flags
                ' instead of violated zones. The violated-zone LEDs therefore keep their last
                ' state.
                fallas = CUShort("&H" & datos.Substring(5, 2) + Right("00" & datos.Substring(3, 2), 2))
                zonaExcluidas = CUShort("&H" & datos.Substring(9, 2) + Right("00" & datos.Substring(7, 2), 2))
                memoriaVioladas = CUShort("&H" & datos.Substring(13, 2) + Right("00" & datos.Substring(11, 2), 2))
                status = CUShort("&H" & datos.Substring(17, 2) + Right("00" & datos.Substring(15, 2), 2))
                Dim index As UShort = 19 ' Posición en la cadena datos del primer argumento que viene indicando el PGM y la partición activa
                ' Argumentos

                particion = 1
                Do While Len(datos) - 2 > index ' La última pareja de bytes (2 bytes) contiene el checksum
                    ' Los argumentos pueden sucederse en cualquier orden
                    Dim arg As Byte = Val("&H" & datos.Substring(index, 2))
                    Select Case arg And &HC0 ' 11000000
                        Case &H40 ' 01000000
                            estadoPGM = arg And &H3F  ' 00111111
                            index += 2
                        Case 0
                            particion = arg And &H3F  ' 00111111
                            particion += 1
                            index += 2
                        Case Else
                            index += 2
                    End Select
                Loop

                estadoFallas(fallas)
                zonasExcluidas(zonaExcluidas, False)
                memoriasVioladas(memoriaVioladas)
                estadoPanel(status, estadoPGM, particion, False)

                comandoOK = True

        End Select

        ' A ":FF" reply goes through the timeout handler. That handler repeats the last command
        ' or, while ESCUCHAR heads the queue, drops the link and listens again. Any other code
        ' hides the error label.
        Select Case comando.ToUpper
            Case ":FF"
                ' Error en la respuesta de la central
                modem_timeoutModem()
                mainForm.LabelErrorComunicacion.Text = "La central ha contestado con un código de error!"
                mainForm.LabelErrorComunicacion.Visible = True
            Case Else
                mainForm.LabelErrorComunicacion.Visible = False
        End Select

        ' A reply whose code differs from the one the last sender expected cancels the queue step,
        ' even if it decoded cleanly.
        If (respuestaEsperada.ToUpper <> comando.ToUpper) Then
            comandoOK = False
        End If

        If comandoOK Then ' Si el comando no produjo error alguno
            ' Lista estática de comandos
            Do
                ' With nothing queued, a status read and a fault read are added. Each reply then
                ' takes one entry, so an idle link alternates between ":02" and ":0C" polls.
                If mandarComandos.Count = 0 Then
                    agregarComando("LEER_STATUS")
                    agregarComando("LEER_FALLAS")
                End If

                ' Si el comando realizado es el que debíamos nos llamamos al siguiente
                Select Case mandarComandos(0).ToUpper.Split({":"}, StringSplitOptions.RemoveEmptyEntries)(0)
                    Case "LEER_HORA"
                        leerHora()
                    Case "ESCRIBIR_HORA"
                        escribirHora()
                    Case "LEER_STATUS"
                        leerStatus()
                    Case "LEER_FALLAS"
                        leerFallas()
                    Case "LEER_EVENTOS"
                        leerEventos()
                    Case "PROGRAMAR_PARTICION"
                        programarParticion()
                    Case "PROGRAMAR_PGM"
                        programarPgms()
                    Case "EXCLUIR_ZONAS"
                        programarExclusiones()
                    Case "ARMAR"
                        armar()
                    Case "DESARMAR"
                        desarmar()
                    Case "PANICO"
                        panico()
                    Case "LEER_SECCION"
                        agruparSeccionesLeer()
                    Case "ESCRIBIR_SECCION"
                        agruparSeccionesEscribir()
                    ' SKIP marks a section that already went out inside an earlier bundle. It is
                    ' dropped, and the next entry is tried for this same reply.
                    Case "SKIP"
                        mandarComandos.RemoveAt(0)
                        Continue Do
                    ' FIN stays at the head and nothing is sent, so the exchange halts here and
                    ' the progress bar does not move.
                    Case "FIN"
                        Exit Sub
                    ' Any other name, including ESCUCHAR, sends a status read and is then removed.
                    Case Else
                        leerStatus()
                End Select

                ' The head leaves the queue only after its command has gone out. The bundlers
                ' depend on it still being at index 0 while they scan.
                mandarComandos.RemoveAt(0)
                Exit Do
            Loop
        ElseIf comando.ToUpper <> ":FF" Then
            ' An error reply has already resent the command above.
            modemIns.repiteUltimoComando()
        End If

        ' Counts replies against the Maximum that agregarComando set, stopping at the top.
        With mainForm.ProgressIO
            If .Value < .Maximum Then
                .Value += 1
            End If
        End With

    End Sub

    ''' <summary>
    ''' Shared by timeouts, link error events and ":FF" replies. While ESCUCHAR heads the queue,
    ''' which is the state after a call-back, the status line shows disconnected. The device then
    ''' goes back to AT mode, listens for calls again, and the queue is emptied. Otherwise the last
    ''' command is sent again.
    ''' </summary>
    Private Sub modem_timeoutModem() Handles modemIns.errorRespuestaModem, modemIns.timeoutModem
        If mandarComandos.Count > 0 Then
            If mandarComandos(0) = "ESCUCHAR" Then
                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: desconectado"
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        mainForm.StatusComunicacion.Text = "Interfaz: desconectado"
                End Select

                modemIns.volverModoATColgar()
                modemIns.escuchar(True)
                mandarComandos.Clear()
            Else
                modemIns.repiteUltimoComando()
            End If
        Else
            modemIns.repiteUltimoComando()
        End If
    End Sub

    ''' <summary>
    ''' Reacts to each link state. The first Select enables the UDP command button only while
    ''' listening on UDP. The second updates the status line and, on DETECTADO and CONECTADO, starts
    ''' dialling or the first exchange.
    ''' </summary>
    Private Sub modem_estadoModemCambio(ByVal estado As modem.estadosModem, ByVal estadoAnterior As modem.estadosModem) Handles modemIns.estadoModemCambio
        Dim telefono As String

        Select Case estado
            Case modem.estadosModem.ESCUCHANDO_UDP
                mainForm.checkBotonComandoUDP()
            Case Else
                mainForm.BotonComandoUDP.Enabled = False
        End Select

        Select Case estado
            Case modem.estadosModem.DESCONECTADO
                ' On disconnect with ESCUCHAR at the head, the program returns to listening
                ' instead of closing. In every other case the form's desconectar runs.
                If mandarComandos.Count > 0 Then
                    If mandarComandos(0) = "ESCUCHAR" Then
                        Select Case modemIns.tipoEnlace
                            Case modem.tiposEnlace.MODEM
                                mainForm.StatusComunicacion.Text = "Modem: desconectado"
                            Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                                mainForm.StatusComunicacion.Text = "Interfaz: desconectado"
                            Case modem.tiposEnlace.IP
                                mainForm.StatusComunicacion.Text = "UDP: desconectado"
                        End Select

                        modemIns.volverModoATColgar()
                        modemIns.escuchar(True)
                        mandarComandos.Clear()
                    Else
                        Select Case modemIns.tipoEnlace
                            Case modem.tiposEnlace.MODEM
                                mainForm.StatusComunicacion.Text = "Modem: desconectado"
                            Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                                mainForm.StatusComunicacion.Text = "Interfaz: desconectado"
                            Case modem.tiposEnlace.IP
                                mainForm.StatusComunicacion.Text = "UDP: desconectado"
                        End Select

                        mainForm.desconectar()
                    End If
                Else
                    Select Case modemIns.tipoEnlace
                        Case modem.tiposEnlace.MODEM
                            mainForm.StatusComunicacion.Text = "Modem: desconectado"
                        Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                            mainForm.StatusComunicacion.Text = "Interfaz: desconectado"
                        Case modem.tiposEnlace.IP
                            mainForm.StatusComunicacion.Text = "UDP: desconectado"
                    End Select

                    mainForm.desconectar()
                End If

            Case modem.estadosModem.DETECTANDO
                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        ' An interface is probed with ATD on the long timeout; a modem only gets
                        ' its status text here.
                        modemIns.comandoModem("ATD", TIMEOUT_LARGO)
                        mainForm.StatusComunicacion.Text = "Interfaz: detectando..."
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: detectando..."
                End Select

            Case modem.estadosModem.DETECTADO
                ' The number comes from the form's phone box first, then the subscriber's tel1,
                ' then tel2. DOBLECALL, CALLBACK and DIRECTO stop with a message when all three
                ' are blank; ESCUCHAR does not use a number.
                telefono = ""
                If mainForm.TextTelefono.Text.Trim <> "" Then
                    telefono = mainForm.TextTelefono.Text.Trim
                ElseIf abonadoSeleccionado.tel1.Trim <> "" Then
                    telefono = abonadoSeleccionado.tel1
                ElseIf abonadoSeleccionado.tel2.Trim <> "" Then
                    telefono = abonadoSeleccionado.tel2
                End If

                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        mainForm.StatusComunicacion.Text = "Interfaz: detectado"
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: detectado"
                End Select

                ' modoEnlace decides how the detected device opens the line.
                Select Case modoEnlace
                    Case modosEnlace.DOBLECALL
                        If telefono = "" Then
                            MsgBox("El abonado seleccionado no tiene un número de teléfono válido!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                            mainForm.desconectar()
                            Exit Sub
                        End If

                        modemIns.dobleCall(telefono)

                    Case modosEnlace.ESCUCHAR
                        modemIns.escuchar(False)

                    Case modosEnlace.CALLBACK
                        If telefono = "" Then
                            MsgBox("El abonado seleccionado no tiene un número de teléfono válido!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                            mainForm.desconectar()
                            Exit Sub
                        End If

                        ' If callback already left the link connected, the CONECTADO code runs at
                        ' once, with the previous state forced to CALLBACKING so that the
                        ' call-back branch there is taken.
                        modemIns.callback(telefono)
                        If modemIns.estadoModem = modem.estadosModem.CONECTADO Then
                            estadoAnterior = modem.estadosModem.CALLBACKING
                            GoTo togo
                        End If


                    Case modosEnlace.DIRECTO
                        If telefono = "" Then
                            MsgBox("El abonado seleccionado no tiene un número de teléfono válido!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                            mainForm.desconectar()
                            Exit Sub
                        End If

                        modemIns.marcar(telefono)

                    Case Else
                        MsgBox("Modo de enlace no implementado!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                        mainForm.desconectar()
                        Exit Sub

                End Select

            Case modem.estadosModem.DOBLE_CALLING
                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        mainForm.StatusComunicacion.Text = "Interfaz: realizando doble-call..."
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: realizando doble-call..."
                End Select

            Case modem.estadosModem.ESCUCHANDO
                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        mainForm.StatusComunicacion.Text = "Interfaz: esperando llamada remota..."
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: esperando llamada remota..."
                End Select

            Case modem.estadosModem.ESCUCHANDO_UDP
                mainForm.StatusComunicacion.Text = "UDP: escuchando puerto..."

            Case modem.estadosModem.MARCANDO
                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        mainForm.StatusComunicacion.Text = "Interfaz: llamando..."
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: llamando..."
                End Select

            Case modem.estadosModem.CALLBACKING
                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        mainForm.StatusComunicacion.Text = "Interfaz: realizando call-back..."
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: realizando call-back..."
                End Select

            Case modem.estadosModem.CONECTADO
togo:
                Select Case modemIns.tipoEnlace
                    Case modem.tiposEnlace.INTERFAZ, modem.tiposEnlace.INTERFAZ_TECLADO
                        mainForm.StatusComunicacion.Text = "Interfaz: conectado"
                    Case modem.tiposEnlace.MODEM
                        mainForm.StatusComunicacion.Text = "Modem: conectado"
                    Case modem.tiposEnlace.IP
                        mainForm.StatusComunicacion.Text = "UDP: conectado"
                End Select

                ' The monitor tab opens, and both tabs get the Tag "RD" that mainForm reads.
                mainForm.TabPageMonitor.Enabled = True

                mainForm.TabPageSecciones.Tag = "RD"
                mainForm.TabPageEventos.Tag = "RD"

                ' After a call-back, the queue holds only ESCUCHAR and the panel is told to hang
                ' up with "05". The disconnect or timeout that follows puts the program back into
                ' listening. Any other connection queues a status read and reads the clock, and
                ' the ":0A" reply starts the queue.
                Select Case estadoAnterior
                    Case modem.estadosModem.CALLBACKING
                        mandarComandos.Clear()
                        agregarComando("ESCUCHAR")
                        colgarRemoto(1000)
                    Case Else
                        mandarComandos.Clear()
                        agregarComando("LEER_STATUS")
                        leerHora(TIMEOUT_CORTO, True)
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Lights fault LED n red when bit n-1 of valor is set and turns it off otherwise; all sixteen
    ''' are rewritten on each call. For example, &amp;H0005 lights Falla1 and Falla3.
    ''' </summary>
    Public Sub estadoFallas(ByVal valor As UInt16)
        ' Actualiza el display de Fallas del sistema

        With mainForm
            Dim libre As Image = My.Resources.led_off
            Dim setr As Image = My.Resources.led_red

            If (valor And &H1) Then .Falla1.BackgroundImage = setr Else .Falla1.BackgroundImage = libre
            If (valor And &H2) Then .Falla2.BackgroundImage = setr Else .Falla2.BackgroundImage = libre
            If (valor And &H4) Then .Falla3.BackgroundImage = setr Else .Falla3.BackgroundImage = libre
            If (valor And &H8) Then .Falla4.BackgroundImage = setr Else .Falla4.BackgroundImage = libre
            If (valor And &H10) Then .Falla5.BackgroundImage = setr Else .Falla5.BackgroundImage = libre
            If (valor And &H20) Then .Falla6.BackgroundImage = setr Else .Falla6.BackgroundImage = libre
            If (valor And &H40) Then .Falla7.BackgroundImage = setr Else .Falla7.BackgroundImage = libre
            If (valor And &H80) Then .Falla8.BackgroundImage = setr Else .Falla8.BackgroundImage = libre
            If (valor And &H100) Then .Falla9.BackgroundImage = setr Else .Falla9.BackgroundImage = libre
            If (valor And &H200) Then .Falla10.BackgroundImage = setr Else .Falla10.BackgroundImage = libre
            If (valor And &H400) Then .Falla11.BackgroundImage = setr Else .Falla11.BackgroundImage = libre
            If (valor And &H800) Then .Falla12.BackgroundImage = setr Else .Falla12.BackgroundImage = libre
            If (valor And &H1000) Then .Falla13.BackgroundImage = setr Else .Falla13.BackgroundImage = libre
            If (valor And &H2000) Then .Falla14.BackgroundImage = setr Else .Falla14.BackgroundImage = libre
            If (valor And &H4000) Then .Falla15.BackgroundImage = setr Else .Falla15.BackgroundImage = libre
            If (valor And &H8000) Then .Falla16.BackgroundImage = setr Else .Falla16.BackgroundImage = libre

        End With

    End Sub

    ''' <summary>
    ''' Same bit-to-LED mapping in yellow for excluded zones. borrar additionally switches off the
    ''' sixteen ProgramarExclusion LEDs.
    ''' </summary>
    Public Sub zonasExcluidas(ByVal valor As UInt16, ByVal borrar As Boolean)
        ' Actualiza el display de Zonas excluidas/Anuladas

        With mainForm
            Dim libre As Image = My.Resources.led_off
            Dim setr As Image = My.Resources.led_yellow

            If (valor And &H1) Then .ZonaExcluida1.BackgroundImage = setr Else .ZonaExcluida1.BackgroundImage = libre
            If (valor And &H2) Then .ZonaExcluida2.BackgroundImage = setr Else .ZonaExcluida2.BackgroundImage = libre
            If (valor And &H4) Then .ZonaExcluida3.BackgroundImage = setr Else .ZonaExcluida3.BackgroundImage = libre
            If (valor And &H8) Then .ZonaExcluida4.BackgroundImage = setr Else .ZonaExcluida4.BackgroundImage = libre
            If (valor And &H10) Then .ZonaExcluida5.BackgroundImage = setr Else .ZonaExcluida5.BackgroundImage = libre
            If (valor And &H20) Then .ZonaExcluida6.BackgroundImage = setr Else .ZonaExcluida6.BackgroundImage = libre
            If (valor And &H40) Then .ZonaExcluida7.BackgroundImage = setr Else .ZonaExcluida7.BackgroundImage = libre
            If (valor And &H80) Then .ZonaExcluida8.BackgroundImage = setr Else .ZonaExcluida8.BackgroundImage = libre
            If (valor And &H100) Then .ZonaExcluida9.BackgroundImage = setr Else .ZonaExcluida9.BackgroundImage = libre
            If (valor And &H200) Then .ZonaExcluida10.BackgroundImage = setr Else .ZonaExcluida10.BackgroundImage = libre
            If (valor And &H400) Then .ZonaExcluida11.BackgroundImage = setr Else .ZonaExcluida11.BackgroundImage = libre
            If (valor And &H800) Then .ZonaExcluida12.BackgroundImage = setr Else .ZonaExcluida12.BackgroundImage = libre
            If (valor And &H1000) Then .ZonaExcluida13.BackgroundImage = setr Else .ZonaExcluida13.BackgroundImage = libre
            If (valor And &H2000) Then .ZonaExcluida14.BackgroundImage = setr Else .ZonaExcluida14.BackgroundImage = libre
            If (valor And &H4000) Then .ZonaExcluida15.BackgroundImage = setr Else .ZonaExcluida15.BackgroundImage = libre
            If (valor And &H8000) Then .ZonaExcluida16.BackgroundImage = setr Else .ZonaExcluida16.BackgroundImage = libre

            If borrar Then
                .ProgramarExclusion1.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion2.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion3.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion4.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion5.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion6.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion7.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion8.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion9.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion10.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion11.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion12.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion13.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion14.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion15.BackgroundImage = My.Resources.led_off
                .ProgramarExclusion16.BackgroundImage = My.Resources.led_off
            End If
        End With

    End Sub

    ''' <summary>
    ''' Red LED per violated zone, from bit 0 on ZonaViolada1 to bit 15 on ZonaViolada16.
    ''' </summary>
    Public Sub zonasVioladas(ByVal valor As UInt16)
        ' Actualiza el display de zonas violadas

        With mainForm
            Dim libre As Image = My.Resources.led_off
            Dim setr As Image = My.Resources.led_red

            If (valor And &H1) Then .ZonaViolada1.BackgroundImage = setr Else .ZonaViolada1.BackgroundImage = libre
            If (valor And &H2) Then .ZonaViolada2.BackgroundImage = setr Else .ZonaViolada2.BackgroundImage = libre
            If (valor And &H4) Then .ZonaViolada3.BackgroundImage = setr Else .ZonaViolada3.BackgroundImage = libre
            If (valor And &H8) Then .ZonaViolada4.BackgroundImage = setr Else .ZonaViolada4.BackgroundImage = libre
            If (valor And &H10) Then .ZonaViolada5.BackgroundImage = setr Else .ZonaViolada5.BackgroundImage = libre
            If (valor And &H20) Then .ZonaViolada6.BackgroundImage = setr Else .ZonaViolada6.BackgroundImage = libre
            If (valor And &H40) Then .ZonaViolada7.BackgroundImage = setr Else .ZonaViolada7.BackgroundImage = libre
            If (valor And &H80) Then .ZonaViolada8.BackgroundImage = setr Else .ZonaViolada8.BackgroundImage = libre
            If (valor And &H100) Then .ZonaViolada9.BackgroundImage = setr Else .ZonaViolada9.BackgroundImage = libre
            If (valor And &H200) Then .ZonaViolada10.BackgroundImage = setr Else .ZonaViolada10.BackgroundImage = libre
            If (valor And &H400) Then .ZonaViolada11.BackgroundImage = setr Else .ZonaViolada11.BackgroundImage = libre
            If (valor And &H800) Then .ZonaViolada12.BackgroundImage = setr Else .ZonaViolada12.BackgroundImage = libre
            If (valor And &H1000) Then .ZonaViolada13.BackgroundImage = setr Else .ZonaViolada13.BackgroundImage = libre
            If (valor And &H2000) Then .ZonaViolada14.BackgroundImage = setr Else .ZonaViolada14.BackgroundImage = libre
            If (valor And &H4000) Then .ZonaViolada15.BackgroundImage = setr Else .ZonaViolada15.BackgroundImage = libre
            If (valor And &H8000) Then .ZonaViolada16.BackgroundImage = setr Else .ZonaViolada16.BackgroundImage = libre

        End With

    End Sub

    ''' <summary>
    ''' Same mapping for the theft-memory word onto the MemoriaViolada LEDs.
    ''' </summary>
    Public Sub memoriasVioladas(ByVal valor As UInt16)
        ' Actualiza el display de Memoria de robo

        With mainForm
            Dim libre As Image = My.Resources.led_off
            Dim setr As Image = My.Resources.led_red

            If (valor And &H1) Then .MemoriaViolada1.BackgroundImage = setr Else .MemoriaViolada1.BackgroundImage = libre
            If (valor And &H2) Then .MemoriaViolada2.BackgroundImage = setr Else .MemoriaViolada2.BackgroundImage = libre
            If (valor And &H4) Then .MemoriaViolada3.BackgroundImage = setr Else .MemoriaViolada3.BackgroundImage = libre
            If (valor And &H8) Then .MemoriaViolada4.BackgroundImage = setr Else .MemoriaViolada4.BackgroundImage = libre
            If (valor And &H10) Then .MemoriaViolada5.BackgroundImage = setr Else .MemoriaViolada5.BackgroundImage = libre
            If (valor And &H20) Then .MemoriaViolada6.BackgroundImage = setr Else .MemoriaViolada6.BackgroundImage = libre
            If (valor And &H40) Then .MemoriaViolada7.BackgroundImage = setr Else .MemoriaViolada7.BackgroundImage = libre
            If (valor And &H80) Then .MemoriaViolada8.BackgroundImage = setr Else .MemoriaViolada8.BackgroundImage = libre
            If (valor And &H100) Then .MemoriaViolada9.BackgroundImage = setr Else .MemoriaViolada9.BackgroundImage = libre
            If (valor And &H200) Then .MemoriaViolada10.BackgroundImage = setr Else .MemoriaViolada10.BackgroundImage = libre
            If (valor And &H400) Then .MemoriaViolada11.BackgroundImage = setr Else .MemoriaViolada11.BackgroundImage = libre
            If (valor And &H800) Then .MemoriaViolada12.BackgroundImage = setr Else .MemoriaViolada12.BackgroundImage = libre
            If (valor And &H1000) Then .MemoriaViolada13.BackgroundImage = setr Else .MemoriaViolada13.BackgroundImage = libre
            If (valor And &H2000) Then .MemoriaViolada14.BackgroundImage = setr Else .MemoriaViolada14.BackgroundImage = libre
            If (valor And &H4000) Then .MemoriaViolada15.BackgroundImage = setr Else .MemoriaViolada15.BackgroundImage = libre
            If (valor And &H8000) Then .MemoriaViolada16.BackgroundImage = setr Else .MemoriaViolada16.BackgroundImage = libre

        End With

    End Sub

    ''' <summary>
    ''' Status bits light the Panel_ indicators: &amp;H1 Armado, &amp;H2 ArmadoModoPresente, &amp;H8
    ''' DelaySalida, &amp;H10 DelayEntrada, &amp;H20 Sirena, &amp;H100 SinDelayEntrada, &amp;H400
    ''' Autoarmando, &amp;H800 Listo (green), &amp;H1000 Sistema and &amp;H2000 Fallas. The top two
    ''' bits of valor drive PGM1 and PGM2, and bits 0-5 of pgms drive PGM3 to PGM8. A particion of 0
    ''' clears all four partition LEDs, 1-4 lights only that one, and any other value leaves them as
    ''' they were.
    ''' </summary>
    Public Sub estadoPanel(ByVal valor As UInt16, ByVal pgms As Byte, ByVal particion As Byte, ByVal borrar As Boolean)
        'Leer Status   
        'desplegado en el Status del teclado
        'Leer Partición correspondiente

        With mainForm
            Dim libre As Image = My.Resources.led_off
            Dim rojo As Image = My.Resources.led_red
            Dim verde As Image = My.Resources.led_green

            If (valor And &H1) Then .Panel_Armado.BackgroundImage = rojo Else .Panel_Armado.BackgroundImage = libre
            If (valor And &H2) Then .Panel_ArmadoModoPresente.BackgroundImage = rojo Else .Panel_ArmadoModoPresente.BackgroundImage = libre
            If (valor And &H8) Then .Panel_DelaySalida.BackgroundImage = rojo Else .Panel_DelaySalida.BackgroundImage = libre
            If (valor And &H10) Then .Panel_DelayEntrada.BackgroundImage = rojo Else .Panel_DelayEntrada.BackgroundImage = libre
            If (valor And &H20) Then .Panel_Sirena.BackgroundImage = rojo Else .Panel_Sirena.BackgroundImage = libre
            If (valor And &H100) Then .Panel_SinDelayEntrada.BackgroundImage = rojo Else .Panel_SinDelayEntrada.BackgroundImage = libre
            If (valor And &H400) Then .Panel_Autoarmando.BackgroundImage = rojo Else .Panel_Autoarmando.BackgroundImage = libre
            If (valor And &H800) Then .Panel_Listo.BackgroundImage = verde Else .Panel_Listo.BackgroundImage = libre
            If (valor And &H1000) Then .Panel_Sistema.BackgroundImage = rojo Else .Panel_Sistema.BackgroundImage = libre
            If (valor And &H2000) Then .Panel_Fallas.BackgroundImage = rojo Else .Panel_Fallas.BackgroundImage = libre

            If (valor And &H4000) Then .PGM1.BackgroundImage = verde Else .PGM1.BackgroundImage = libre
            If (valor And &H8000) Then .PGM2.BackgroundImage = verde Else .PGM2.BackgroundImage = libre
            If (pgms And &H1) Then .PGM3.BackgroundImage = verde Else .PGM3.BackgroundImage = libre
            If (pgms And &H2) Then .PGM4.BackgroundImage = verde Else .PGM4.BackgroundImage = libre
            If (pgms And &H4) Then .PGM5.BackgroundImage = verde Else .PGM5.BackgroundImage = libre
            If (pgms And &H8) Then .PGM6.BackgroundImage = verde Else .PGM6.BackgroundImage = libre
            If (pgms And &H10) Then .PGM7.BackgroundImage = verde Else .PGM7.BackgroundImage = libre
            If (pgms And &H20) Then .PGM8.BackgroundImage = verde Else .PGM8.BackgroundImage = libre

            Select Case particion
                Case 0
                    .Particion1.BackgroundImage = libre
                    .Particion2.BackgroundImage = libre
                    .Particion3.BackgroundImage = libre
                    .Particion4.BackgroundImage = libre
                Case 1
                    .Particion1.BackgroundImage = verde
                    .Particion2.BackgroundImage = libre
                    .Particion3.BackgroundImage = libre
                    .Particion4.BackgroundImage = libre
                Case 2
                    .Particion1.BackgroundImage = libre
                    .Particion2.BackgroundImage = verde
                    .Particion3.BackgroundImage = libre
                    .Particion4.BackgroundImage = libre
                Case 3
                    .Particion1.BackgroundImage = libre
                    .Particion2.BackgroundImage = libre
                    .Particion3.BackgroundImage = verde
                    .Particion4.BackgroundImage = libre
                Case 4
                    .Particion1.BackgroundImage = libre
                    .Particion2.BackgroundImage = libre
                    .Particion3.BackgroundImage = libre
                    .Particion4.BackgroundImage = verde
            End Select

            If borrar Then
                .ProgramarPGM1.BackgroundImage = My.Resources.led_off
                .ProgramarPGM2.BackgroundImage = My.Resources.led_off
                .ProgramarPGM3.BackgroundImage = My.Resources.led_off
                .ProgramarPGM4.BackgroundImage = My.Resources.led_off
                .ProgramarPGM5.BackgroundImage = My.Resources.led_off
                .ProgramarPGM6.BackgroundImage = My.Resources.led_off
                .ProgramarPGM7.BackgroundImage = My.Resources.led_off
                .ProgramarPGM8.BackgroundImage = My.Resources.led_off
                .ProgramarParticion1.BackgroundImage = My.Resources.led_off
                .ProgramarParticion2.BackgroundImage = My.Resources.led_off
                .ProgramarParticion3.BackgroundImage = My.Resources.led_off
                .ProgramarParticion4.BackgroundImage = My.Resources.led_off
            End If
        End With

    End Sub

    ' Lee el estado de la central
    Public Sub leerStatus()
        ' Sends "02" on the short timeout; the handler decodes the ":02" reply and advances the
        ' queue.
        mainForm.LabelComandos.Text = "Leyendo status..."
        respuestaEsperada = ":02"
        modemIns.mandarComando("02", TIMEOUT_CORTO)
    End Sub

    ' Lee el estado de la central
    Public Sub leerFallas()
        ' Sends "0C"; the ":0C" reply carries the fault word in place of violated zones.
        mainForm.LabelComandos.Text = "Leyendo status con fallas..."
        respuestaEsperada = ":0C"
        modemIns.mandarComando("0C", TIMEOUT_CORTO)
    End Sub

    ' Lee los eventos almacenados en la central
    Public Sub leerEventos()
        ' The ":0D" reply holds up to four records; four complete records make the handler queue
        ' another read.
        mainForm.LabelComandos.Text = "Leyendo eventos..."
        respuestaEsperada = ":0D"
        modemIns.mandarComando("0D04", TIMEOUT_CORTO)
        'La variable de instancia 04 -> cantidad de eventos a levantar
    End Sub

    ''' <summary>
    ''' Sends "03" plus the selected arming mode as two decimal digits, so index 1 gives "0301".
    ''' With no selection, the combo is set to its first entry and mode 0 is sent. The reply
    ''' expected is ":02".
    ''' </summary>
    Public Sub armar()
        Dim modo As Byte = 0

        If mainForm.ComboArmar.SelectedIndex > -1 Then
            modo = mainForm.ComboArmar.SelectedIndex
        Else
            mainForm.ComboArmar.SelectedIndex = modo
        End If

        mainForm.LabelComandos.Text = "Armando..."
        respuestaEsperada = ":02"
        modemIns.mandarComando("03" & Right("00" & modo, 2), TIMEOUT_CORTO)
    End Sub

    ''' <summary>
    ''' Sends "04" and expects ":02".
    ''' </summary>
    Public Sub desarmar()
        mainForm.LabelComandos.Text = "Desarmando..."
        respuestaEsperada = ":02"
        modemIns.mandarComando("04", TIMEOUT_CORTO)

    End Sub

    ''' <summary>
    ''' Sends "0B" and expects ":02".
    ''' </summary>
    Public Sub panico()
        mainForm.LabelComandos.Text = "Pánico..."
        respuestaEsperada = ":02"
        modemIns.mandarComando("0B", TIMEOUT_CORTO)
    End Sub

    ' Activo o desactiva las salidas programables (PGM) 1-8
    ' Este comando acepta un argumento (01 byte hexadienmal), cuyos bits activan o desactivan cada PGM
    Public Sub programarPgms()
        ' Sends "09" plus pgmProgramar as two hex digits, so &H05 gives "0905". The eight
        ' ProgramarPGM LEDs are switched off right after sending, before any reply arrives.
        respuestaEsperada = ":02"
        Dim cmd As String = "09" & Right("00" & Hex(pgmProgramar), 2)

        mainForm.LabelComandos.Text = "Programando PGMs..."
        modemIns.mandarComando(cmd, TIMEOUT_CORTO)
        With mainForm
            .ProgramarPGM1.BackgroundImage = My.Resources.led_off
            .ProgramarPGM2.BackgroundImage = My.Resources.led_off
            .ProgramarPGM3.BackgroundImage = My.Resources.led_off
            .ProgramarPGM4.BackgroundImage = My.Resources.led_off
            .ProgramarPGM5.BackgroundImage = My.Resources.led_off
            .ProgramarPGM6.BackgroundImage = My.Resources.led_off
            .ProgramarPGM7.BackgroundImage = My.Resources.led_off
            .ProgramarPGM8.BackgroundImage = My.Resources.led_off
        End With
    End Sub

    ' Selecciona la partición activa
    ' Este comando acepta un argumento (01 byte hexadecimal) que corresponde a las particiones
    ' (01-04), sólo debe estar activo 1 bit
    Public Sub programarParticion()
        respuestaEsperada = ":02"
        ' partProgram goes out lowered by one, so partition 3 becomes "0F02". The
        ' ProgramarParticion LEDs are switched off once the command is sent.
        Dim cmd As String = "0F" & Right("00" & Hex(partProgram - 1), 2)

        mainForm.LabelComandos.Text = "Programando partición..."
        modemIns.mandarComando(cmd, TIMEOUT_CORTO)
        With mainForm
            .ProgramarParticion1.BackgroundImage = My.Resources.led_off
            .ProgramarParticion2.BackgroundImage = My.Resources.led_off
            .ProgramarParticion3.BackgroundImage = My.Resources.led_off
            .ProgramarParticion4.BackgroundImage = My.Resources.led_off
        End With
    End Sub

    ' Excluye/anula/deshabilita zonas
    ' Este comando acepta 2 argumentos (2 bytes hexadecimales), cuyos bits activan o desactivan cada zona
    Public Sub programarExclusiones()
        ' zonaExluir is split into low and high byte and sent low first. For example, &H0103 gives
        ' arg1 3, arg2 1 and the command "070301".
        Dim arg1 As Byte = zonaExluir Mod 256
        Dim arg2 As Byte = Int(zonaExluir / 256)

        Dim cmd As String

        respuestaEsperada = ":02"
        cmd = "07" & Right("00" & Hex(arg1), 2) & Right("00" & Hex(arg2), 2)

        mainForm.LabelComandos.Text = "Programando exclusiones..."
        modemIns.mandarComando(cmd, TIMEOUT_CORTO)
        With mainForm
            .ProgramarExclusion1.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion2.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion3.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion4.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion5.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion6.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion7.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion8.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion9.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion10.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion11.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion12.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion13.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion14.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion15.BackgroundImage = My.Resources.led_off
            .ProgramarExclusion16.BackgroundImage = My.Resources.led_off
        End With
    End Sub

    ''' <summary>
    ''' Reads the panel clock with "0A". The caller picks the timeout, and actualizarTextos False
    ''' leaves both labels as they are.
    ''' </summary>
    Public Sub leerHora(Optional ByVal timeout As Long = TIMEOUT_CORTO, Optional ByVal actualizarTextos As Boolean = True)
        If actualizarTextos Then
            mainForm.LabelComandos.Text = "Leyendo hora..."
            mainForm.LabelHora.Text = "Leyendo hora..."
        End If

        respuestaEsperada = ":0A"
        modemIns.mandarComando("0A", timeout)
    End Sub

    ''' <summary>
    ''' Sends "05" without setting respuestaEsperada; the default timeout is 0, and after a
    ''' call-back it is sent with 1000.
    ''' </summary>
    Public Sub colgarRemoto(Optional ByVal timeout As Long = 0)
        modemIns.mandarComando("05", timeout)
    End Sub

    Public Sub escribirHora()
        ' Builds "08" followed by minute, hour, day, month and year modulo 100 from the local
        ' clock, each as two hex digits; 14:05 starts "08050E".
        Dim ahora As DateTime = Now
        Dim comando As String

        comando = "08" & Right("00" & Hex(ahora.Minute), 2) & Right("00" & Hex(ahora.Hour), 2) & Right("00" & Hex(ahora.Day), 2) & Right("00" & Hex(ahora.Month), 2) & Right("00" & Hex(ahora.Year Mod 100), 2)

        mainForm.LabelComandos.Text = "Escribiendo hora..."
        mainForm.LabelHora.Text = "Escribiendo hora..."

        ' The panel answers with :08, the time it has just set.
        respuestaEsperada = ":08"
        modemIns.mandarComando(comando, TIMEOUT_CORTO)

    End Sub

    ''' <summary>
    ''' Reads the section named at the head of the queue and folds in later LEER_SECCION entries
    ''' whose section starts where the bundle ends, while the bundle stays under 30 bytes; folded
    ''' entries become SKIP. Example: section 5 at &amp;H10 with 8 bytes and section 6 at &amp;H18
    ''' with 10 bytes give one 18-byte read from &amp;H10, with ultimaSeccionLeida "5/6". A section
    ''' 7 at &amp;H22 with 12 bytes would reach 30 and end the scan.
    ''' </summary>
    Public Sub agruparSeccionesLeer()
        ultimaSeccionLeida = ""

        Dim dirInicio, longTotal As Integer
        Dim pan As panel
        Dim encontrado As Boolean = False


        pan = panel.findPanelById(paneles, abonadoSeleccionado.id_panel)

        If pan IsNot Nothing Then
            Dim index As Integer = 0
            ' The scan starts at index 0, the head itself, which becomes the first section.
            ' Entries of other kinds and unknown section ids are passed over without ending the
            ' scan.
            Do While index <= mandarComandos.Count - 1
                Dim comParts As String() = mandarComandos(index).ToUpper.Split({":"}, StringSplitOptions.RemoveEmptyEntries)

                Select Case comParts(0)

                    Case "LEER_SECCION"
                        Dim sec As seccion = seccion.findSeccionById(pan.secciones, comParts(1))

                        If sec IsNot Nothing Then
                            Dim dirInicio1, longTotal1 As Integer
                            dirInicio1 = sec.posicion

                            longTotal1 = sec.longitud

                            Select Case sec.tipo
                                Case 4, 5 ' hexa y codigo
                                    longTotal1 = longTotal1 / 2
                            End Select

                            If ultimaSeccionLeida = "" Then
                                ultimaSeccionLeida = comParts(1)
                                dirInicio = dirInicio1
                                longTotal = longTotal1
                                encontrado = True
                            Else
                                ' ¿Es continuo con la seccion anterior y esta es menor a 30 bytes?
                                If (dirInicio1 = dirInicio + longTotal) And (longTotal1 + longTotal < 30) Then
                                    mandarComandos(index) = "SKIP"
                                    ultimaSeccionLeida &= "/" & comParts(1)

                                    longTotal += longTotal1
                                Else
                                    Exit Do
                                End If
                            End If

                        End If
                End Select

                index += 1
            Loop
        End If

        ' With no known section, this queue step falls back to a status read so the exchange keeps
        ' going.
        If encontrado Then
            leerDireccion(ultimaSeccionLeida, dirInicio, longTotal)
        Else
            leerStatus()
        End If
    End Sub

    ''' <summary>
    ''' Reads one section by id. The command is "00", the start address low byte then high byte, and
    ''' the length in bytes, each as two hex digits, sent on the long timeout. An unknown panel or
    ''' section sends a status read instead.
    ''' </summary>
    Public Sub leerSeccion(ByVal id As Integer)
        Dim pan As panel
        Dim encontrado As Boolean = False

        pan = panel.findPanelById(paneles, abonadoSeleccionado.id_panel)

        If pan IsNot Nothing Then
            Dim sec As seccion = seccion.findSeccionById(pan.secciones, id)

            If sec IsNot Nothing Then
                Dim dirInicio, longTotal As Integer
                Dim dirInicioL, dirInicioH As Integer


                dirInicio = sec.posicion

                dirInicioL = dirInicio And &HFF
                dirInicioH = (dirInicio And &HFF00) >> 8

                ' Si el tipo de sección es HEXA converitmos la
                ' longitud en bytes que entra una sección en vez de caracteres
                longTotal = sec.longitud
                Select Case sec.tipo
                    Case 4, 5 ' hexa y codigo
                        longTotal = longTotal / 2
                End Select

                ultimaDireccionLeida = dirInicio

                mainForm.LabelComandos.Text = "Leyendo sección " & id & "..."
                respuestaEsperada = ":00"
                modemIns.mandarComando("00" & Right("00" & Hex(dirInicioL), 2) & Right("00" & Hex(dirInicioH), 2) & Right("00" & Hex(longTotal), 2), TIMEOUT_LARGO)
                encontrado = True
            End If
        End If

        If Not encontrado Then
            leerStatus()
        End If
    End Sub

    ''' <summary>
    ''' Sends the read for a bundle: address &amp;H1234 with 18 bytes becomes "00341212". id is only
    ''' used in the status text.
    ''' </summary>
    Private Sub leerDireccion(ByVal id As String, ByVal direccion As Integer, ByVal longitud As Integer)
        Dim dirInicioL, dirInicioH As Integer

        dirInicioL = direccion And &HFF
        dirInicioH = (direccion And &HFF00) >> 8

        ultimaDireccionLeida = direccion

        mainForm.LabelComandos.Text = "Leyendo sección " & id & "..."
        respuestaEsperada = ":00"
        modemIns.mandarComando("00" & Right("00" & Hex(dirInicioL), 2) & Right("00" & Hex(dirInicioH), 2) & Right("00" & Hex(longitud), 2), TIMEOUT_LARGO)
    End Sub

    ''' <summary>
    ''' Same bundling for writes. The data after the second colon of each merged ESCRIBIR_SECCION
    ''' entry is appended in order, so one write carries all the sections back to back.
    ''' ultimaSeccionEscrita lists their ids.
    ''' </summary>
    Public Sub agruparSeccionesEscribir()
        Dim dato As String = ""
        ultimaSeccionEscrita = ""
        Dim dirInicio, longTotal As Integer
        Dim pan As panel
        Dim encontrado As Boolean = False

        pan = panel.findPanelById(paneles, abonadoSeleccionado.id_panel)

        If pan IsNot Nothing Then
            Dim index As Integer = 0
            Do While index <= mandarComandos.Count - 1
                Dim comParts As String() = mandarComandos(index).ToUpper.Split({":"}, StringSplitOptions.RemoveEmptyEntries)

                Select Case comParts(0)

                    Case "ESCRIBIR_SECCION"
                        Dim sec As seccion = seccion.findSeccionById(pan.secciones, comParts(1))

                        If sec IsNot Nothing Then
                            Dim dirInicio1, longTotal1 As Integer
                            dirInicio1 = sec.posicion

                            longTotal1 = sec.longitud

                            Select Case sec.tipo
                                Case 4, 5 ' hexa y codigo
                                    longTotal1 = longTotal1 / 2
                            End Select

                            If ultimaSeccionEscrita = "" Then
                                ultimaSeccionEscrita = comParts(1)
                                dirInicio = dirInicio1
                                longTotal = longTotal1
                                ' Entries are split on ":" with empty parts removed, so each entry
                                ' must carry data after its id for comParts(2) to exist.
                                dato = comParts(2)
                                encontrado = True
                            Else
                                ' ¿Es continuo con la seccion anterior y esta es menor a 30 bytes?
                                If (dirInicio1 = dirInicio + longTotal) And (longTotal1 + longTotal < 30) Then
                                    mandarComandos(index) = "SKIP"
                                    ultimaSeccionEscrita &= "/" & comParts(1)

                                    dato &= comParts(2)
                                    longTotal += longTotal1
                                Else
                                    Exit Do
                                End If
                            End If

                        End If
                End Select

                index += 1
            Loop
        End If

        If encontrado Then
            escribirDireccion(ultimaSeccionEscrita, dirInicio, dato)
        Else
            leerStatus()
        End If

    End Sub

    ''' <summary>
    ''' Writes one section: "01", the start address low byte then high byte, then the caller's data
    ''' with no length field. The reply expected is ":01". An unknown panel or section sends a
    ''' status read instead.
    ''' </summary>
    Public Sub escribirSeccion(ByVal id As Integer, ByVal dato As String)
        Dim pan As panel
        Dim encontrado As Boolean = False

        pan = panel.findPanelById(paneles, abonadoSeleccionado.id_panel)

        If pan IsNot Nothing Then
            Dim sec As seccion = seccion.findSeccionById(pan.secciones, id)

            If sec IsNot Nothing Then
                Dim dirInicio As Integer
                Dim dirInicioL, dirInicioH As Integer

                dirInicio = sec.posicion

                dirInicioL = dirInicio And &HFF
                dirInicioH = (dirInicio And &HFF00) >> 8

                mainForm.LabelComandos.Text = "Escribiendo sección " & id & "..."
                respuestaEsperada = ":01"
                modemIns.mandarComando("01" & Right("00" & Hex(dirInicioL), 2) & Right("00" & Hex(dirInicioH), 2) & dato, TIMEOUT_LARGO)
                encontrado = True
            End If
        End If

        If Not encontrado Then
            leerStatus()
        End If

    End Sub

    ''' <summary>
    ''' Sends a bundled write: address &amp;H0020 with data "0A0B" becomes "0120000A0B".
    ''' </summary>
    Private Sub escribirDireccion(ByVal id As String, ByVal direccion As Integer, ByVal dato As String)
        Dim dirInicioL, dirInicioH As Integer

        dirInicioL = direccion And &HFF
        dirInicioH = (direccion And &HFF00) >> 8

        mainForm.LabelComandos.Text = "Escribiendo sección " & id & "..."
        respuestaEsperada = ":01"
        modemIns.mandarComando("01" & Right("00" & Hex(dirInicioL), 2) & Right("00" & Hex(dirInicioH), 2) & dato, TIMEOUT_LARGO)
    End Sub

    ''' <summary>
    ''' Takes the value of section 3, item 1, from the selected subscriber's configuration for its
    ''' panel and returns its last four characters, left-padded with zeros ("12" gives "0012").
    ''' Returns "0800" when the configuration is not found.
    ''' </summary>
    Public Function leeCodigoProgramador() As String
        Dim conf As configuracion = configuracion.findConfiguracionById(configuraciones, abonadoSeleccionado.id_configuracion)

        If conf IsNot Nothing Then
            Dim conf_val As configuracionValor
            Dim codigo As String

            conf_val = configuracionValor.findValorByPanelSeccionItem(conf.configuracionValores, abonadoSeleccionado.id_panel, 3, 1)
            codigo = conf_val.valor

            Return Right("0000" & codigo, 4)
        End If

        Return "0800"
    End Function

    ''' <summary>
    ''' Same lookup for section 59, item 1, using the given configuration and panel, with the same
    ''' padding and the same "0800" fallback.
    ''' </summary>
    Public Function leeCodigoAcceso(ByVal id_configuracion As Integer, ByVal id_panel As Integer) As String
        Dim conf As configuracion = configuracion.findConfiguracionById(configuraciones, id_configuracion)

        If conf IsNot Nothing Then
            Dim conf_val As configuracionValor
            Dim codigo As String

            conf_val = configuracionValor.findValorByPanelSeccionItem(conf.configuracionValores, id_panel, 59, 1)
            codigo = conf_val.valor

            Return Right("0000" & codigo, 4)
        End If

        Return "0800"
    End Function

    ''' <summary>
    ''' Appends to the queue and resets the progress bar to run from 0 up to the new queue length;
    ''' each later reply moves it one step.
    ''' </summary>
    Public Sub agregarComando(ByVal comando As String)
        mandarComandos.Add(comando)
        mainForm.ProgressIO.Maximum = mandarComandos.Count
        mainForm.ProgressIO.Value = 0
    End Sub

End Module
End Namespace
