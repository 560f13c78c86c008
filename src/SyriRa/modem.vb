' Drives a serial modem, a serial interface, a USB serial device or a UDP link with AT commands
' and a framed hex protocol, and reports replies, timeouts and link-state changes as events. The
' outer class builds commands and frames, runs the dial and listen sequences, and parses replies
' in bck_progress. The nested BackgroundWorker owns the serial port and USB device, polls them in
' a loop, and counts down the _timer and _timeoutTime fields in milliseconds. Serial text is read
' on the worker, while UDP and USB text is placed in datos and flagged with udpData for the next
' pass; all of it reaches the parser through ReportProgress. The blocking methods spin on
' Application.DoEvents and poll those counters and the link state, which the parser and the state
' setter change while they wait.
Imports System.Threading
Namespace SyriRa
Public Class modem
    ''' <summary>
    ''' Product ID passed to crearUSB_SERIE when the USB device object is first created.
    ''' </summary>
    Public Const USB_PRODUCT_ID As Int32 = 200L
    ''' <summary>
    ''' Raised by the _estadoModem setter only when the state actually changes, with the new state
    ''' first and the old one second.
    ''' </summary>
    Public Event estadoModemCambio(ByVal estado As estadosModem, ByVal estadoAnterior As estadosModem)
    ''' <summary>
    ''' Carries one trimmed line in keyboard-interface mode, or a frame that passed its checksum,
    ''' decoded back to hex text with its leading ":".
    ''' </summary>
    Public Event respuestaModem(ByVal datos As String)
    ''' <summary>
    ''' Raised each time the worker's _timeoutTime countdown runs out.
    ''' </summary>
    Public Event timeoutModem()
    ''' <summary>
    ''' Raised when parsing a received block throws, for example on a framed line whose length does
    ''' not split into whole pairs.
    ''' </summary>
    Public Event errorRespuestaModem()
    Private WithEvents bck As New modemBck
    ''' <summary>
    ''' Handed to receptorIP together with mainForm; receiveIpData is the routine it holds.
    ''' </summary>
    Dim invokeRxIpData As New System.Windows.Forms.MethodInvoker(AddressOf receiveIpData)
    Private WithEvents udp As New receptorIP(invokeRxIpData, mainForm)
    ''' <summary>
    ''' Modem S-register values as text, indices 0 to 10. The parser fills the slot named by the
    ''' last "ATS" echo, and the dial methods turn slot 7 into the dial timeout as value × 2000 ms.
    ''' </summary>
    Public registrosS(10) As String
    Protected Friend _tipoEnlace As tiposEnlace = tiposEnlace.MODEM
    Private _codigoAcceso As String = "0800"
    Private _idModelo As String = "03"
    ''' <summary>
    ''' Backing field. Writes go through _estadoModem so the event fires and the pending timeout is
    ''' cleared, except in callback, which sets it directly to replay a transition.
    ''' </summary>
    Private __estadoModem As estadosModem = estadosModem.DESCONECTADO
    Enum estadosModem As Byte
        DESCONECTADO
        DETECTANDO
        DETECTADO
        DOBLE_CALLING
        ESCUCHANDO
        CALLBACKING
        CONECTADO
        MARCANDO
        ESCUCHANDO_UDP
    End Enum

    Enum tiposEnlace As Byte
        MODEM
        INTERFAZ
        IP
        INTERFAZ_TECLADO
    End Enum
    ''' <summary>
    ''' The worker needs the receiver to send in IP mode and to stop it on Kill. The two setters
    ''' re-run the hex normalisation on the default values.
    ''' </summary>
    Sub New()
        Me.bck.udp = Me.udp
        Me.codigoAcceso = "0800"
        Me.idModelo = "03"
    End Sub
    Sub kill()
        Me.bck.Kill()
        Me.udp.kill = True
    End Sub
    ''' <summary>
    ''' lastCommand already carries its line ending, so exactly the same bytes are sent again with
    ''' the same timeout.
    ''' </summary>
    Sub repiteUltimoComando()
        Me.bck.mandarString(Me.bck.lastCommand, Me.bck.lastTimeout)
    End Sub
    ''' <summary>
    ''' Restarts the UDP listener on the given port for every link type. It then opens the serial or
    ''' USB port and sends a probe command whose echo and reply the parser turns into DETECTADO or
    ''' DESCONECTADO. Returns False when the port cannot be opened or commandToModem refuses. In IP
    ''' mode nothing is opened and the state goes straight to ESCUCHANDO_UDP.
    ''' </summary>
    Function conecta(ByVal port As String, ByVal puertoIp As String) As Boolean
        ' Closing first lets a listener that is already open be bound again, possibly to another
        ' port.
        If Me.udp.connected Then
            Me.udp.connect(False, Val(puertoIp))
        End If
        Me.udp.connect(True, Val(puertoIp))
        Select Case Me._tipoEnlace
            Case tiposEnlace.MODEM
                If Not bck.openPort(port) Then Return False
                If Not bck.commandToModem("AT", 10000) Then Return False
                Me._estadoModem = estadosModem.DETECTANDO
            Case tiposEnlace.INTERFAZ
                If Not bck.openPort(port) Then Return False
                If Not bck.commandToModem("ATD", 10000) Then Return False
                Me._estadoModem = estadosModem.DETECTANDO
            Case tiposEnlace.INTERFAZ_TECLADO
                If Not bck.openPort(port) Then Return False
                If Not bck.commandToModem("AT@L", 10000) Then Return False
                Me._estadoModem = estadosModem.DETECTANDO
            Case tiposEnlace.IP
                Me._estadoModem = estadosModem.ESCUCHANDO_UDP
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Closes serial and USB, stops the UDP listener and sets DESCONECTADO, which also ends any
    ''' DoEvents wait loop that polls the state.
    ''' </summary>
    Sub desconecta()
        bck.closePort()
        udp.connect(False, 0)
        Me._estadoModem = estadosModem.DESCONECTADO
    End Sub
    Sub volverModoATColgar()
        ' Sends the escape and the reset as one line followed by CRLF; no reply is awaited here.
        bck.commandToModem("+++ATZ", 10000)
    End Sub
    ''' <summary>
    ''' Reads S7 and dials with a timeout of S7 × 2 s. If no CONNECT arrives within 9 s of _timer,
    ''' it resets with ATZ, waits 15 s and dials once more without waiting. For S7 = 50 the dial
    ''' timeout is 100000 ms. DESCONECTADO at any wait ends the method, with a message box in the
    ''' later two waits.
    ''' </summary>
    Sub dobleCall(ByVal telefono As String)
        Me._estadoModem = estadosModem.DOBLE_CALLING
        ' Cleared first so the loop below can tell a fresh reply from an older value.
        Me.registrosS(7) = "0"
        bck.commandToModem("ATS7?", 15000)
        Do
            Application.DoEvents()
            If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
            ' The echo of "ATS7?" restarts _timeoutTime, so this loop waits on for the value line
            ' even when it comes in a later read.
            If Val(Me.registrosS(7)) > 0 Then Exit Do
        Loop While Me.bck._timeoutTime > 0
        ' One more message pump lets a reply that arrived as the timeout ran out be parsed before
        ' the value is judged.
        If Val(Me.registrosS(7)) = 0 Then Application.DoEvents()
        If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
        If Val(Me.registrosS(7)) = 0 Then
            Me._estadoModem = estadosModem.DESCONECTADO
            MsgBox("No se pueden leer registros del modem!", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        bck.commandToModem("ATD" & telefono.Trim, Val(Me.registrosS(7)) * 1000 * 2)
        ' _timer counts down in the worker apart from _timeoutTime, so it bounds this wait even
        ' after a state change clears the dial timeout. In modem mode the worker ticks 1500 ms, so
        ' 9000 lasts six passes.
        bck._timer = 9000
        Do
            Application.DoEvents()
            If Me.estadoModem = estadosModem.CONECTADO Then
                ' Zeroing both counters keeps the worker from raising a late timeout for this
                ' dial.
                bck._timeoutTime = 0
                bck._timer = 0
                Exit Sub
            ElseIf Me.estadoModem = estadosModem.DESCONECTADO Then
                bck._timeoutTime = 0
                bck._timer = 0
                MsgBox("Conexión con el modem perdida!", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
            End If
        Loop While bck._timer > 0
        ' No connection within the window, so the modem is reset and given 15 s before the second
        ' dial.
        bck.commandToModem("ATZ", 5000)
        bck._timer = 15000
        Do
            Application.DoEvents()
            If Me.estadoModem = estadosModem.DESCONECTADO Then
                bck._timeoutTime = 0
                bck._timer = 0
                MsgBox("Conexión con el modem perdida!", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
            End If
        Loop While bck._timer > 0
        bck.commandToModem("ATD" & telefono.Trim, Val(Me.registrosS(7)) * 1000 * 2) 'remarca
    End Sub
    ''' <summary>
    ''' With soloCambiarEstado only the state changes. Otherwise auto-answer is set with ATS0=1, and
    ''' the method blocks until a reply clears _timeoutTime, the 15 s timeout expires or the link
    ''' drops.
    ''' </summary>
    Sub escuchar(ByVal soloCambiarEstado As Boolean)
        Me._estadoModem = estadosModem.ESCUCHANDO
        If soloCambiarEstado Then Exit Sub
        bck.commandToModem("ATS0=1", 15000)
        Do
            Application.DoEvents()
            If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
        Loop While bck._timeoutTime > 0
    End Sub
    ''' <summary>
    ''' Sets auto-answer, then follows the same read-S7, dial, reset and redial steps as dobleCall,
    ''' but keeps watching for CONECTADO during the 15 s after ATZ as well.
    ''' </summary>
    Sub callback(ByVal telefono As String)
        Me._estadoModem = estadosModem.CALLBACKING
        bck.commandToModem("ATS0=1", 15000)
        Do
            Application.DoEvents()
            If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
        Loop While bck._timeoutTime > 0


        Me.registrosS(7) = "0"
        bck.commandToModem("ATS7?", 15000)
        Do
            Application.DoEvents()
            If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
            If Val(Me.registrosS(7)) > 0 Then Exit Do
        Loop While bck._timeoutTime > 0
        If Val(Me.registrosS(7)) = 0 Then Application.DoEvents()
        If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
        If Val(Me.registrosS(7)) = 0 Then
            Me._estadoModem = estadosModem.DESCONECTADO
            MsgBox("No se pueden leer registros del modem!", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        bck.commandToModem("ATD" & telefono.Trim, Val(Me.registrosS(7)) * 1000 * 2)
        bck._timer = 9000
        Do
            Application.DoEvents()
            If Me.estadoModem = estadosModem.CONECTADO Then
                ' Writing the backing field skips the event, so the next line raises
                ' estadoModemCambio again. Listeners see the change to CONECTADO a second time,
                ' reported as coming from CALLBACKING.
                Me.__estadoModem = estadosModem.CALLBACKING
                Me._estadoModem = estadosModem.CONECTADO
                bck._timeoutTime = 0
                bck._timer = 0
                Exit Sub
            ElseIf Me.estadoModem = estadosModem.DESCONECTADO Then
                bck._timeoutTime = 0
                bck._timer = 0
                MsgBox("Conexión con el modem perdida!", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
            End If
        Loop While bck._timer > 0
        bck.commandToModem("ATZ", 5000)
        bck._timer = 15000
        Do
            Application.DoEvents()
            If Me.estadoModem = estadosModem.CONECTADO Then
                Me.__estadoModem = estadosModem.CALLBACKING
                Me._estadoModem = estadosModem.CONECTADO
                bck._timeoutTime = 0
                bck._timer = 0
                Exit Sub
            ElseIf Me.estadoModem = estadosModem.DESCONECTADO Then
                bck._timeoutTime = 0
                bck._timer = 0
                MsgBox("Conexión con el modem perdida!", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
            End If
        Loop While bck._timer > 0
        bck.commandToModem("ATD" & telefono.Trim, Val(Me.registrosS(7)) * 1000 * 2)
    End Sub
    ''' <summary>
    ''' Reads S7 and dials once with a timeout of twice S7 seconds. It returns as soon as the dial
    ''' is sent and leaves CONNECT or NO CARRIER to the parser.
    ''' </summary>
    Sub marcar(ByVal telefono As String)
        Me._estadoModem = estadosModem.MARCANDO
        'leer registro 7 S7? cada vez que se marca
        'Tiempo de espera = Registro * 1 segundo * 2
        Me.registrosS(7) = "0"
        bck.commandToModem("ATS7?", 15000)
        Do
            Application.DoEvents()
            If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
            If Val(Me.registrosS(7)) > 0 Then Exit Do
        Loop While Me.bck._timeoutTime > 0
        If Val(Me.registrosS(7)) = 0 Then Application.DoEvents()
        If Me._estadoModem = estadosModem.DESCONECTADO Then Exit Sub
        If Val(Me.registrosS(7)) = 0 Then
            Me._estadoModem = estadosModem.DESCONECTADO
            MsgBox("No se pueden leer registros del modem!", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        bck.commandToModem("ATD" & telefono.Trim, Val(Me.registrosS(7)) * 1000 * 2)
    End Sub
    Sub corta()
        Me.desconecta()
    End Sub
    ''' <summary>
    ''' Maps one hex digit to a letter by adding 0x41 to its value: "0" gives "A", "9" gives "J",
    ''' "F" gives "P". A character that is not hex gives Val 0, and so "A".
    ''' </summary>
    Private Function encode(ByVal dato As String) As String
        Dim intVal As Double
        intVal = Val("&h" & dato)
        intVal = intVal + &H41
        Return Chr(intVal)
    End Function
    ''' <summary>
    ''' Reverses encode: an offset from "A" below 10 becomes a digit, and 10 to 15 becomes "A" to
    ''' "F". "?" is returned only when the computed code is negative.
    ''' </summary>
    Private Function decode(ByVal dato As String) As String
        Dim intVal As Integer = Asc(dato) - &H41
        If intVal < &HA Then
            intVal = intVal + &H30
        Else
            intVal = intVal - &HA
            intVal = intVal + &H41
        End If
        If intVal < 0 Then
            Return "?"
        Else
            Return Chr(intVal)
        End If
    End Function
    ''' <summary>
    ''' Builds a frame: ":" then the access code, model ID and command as hex byte pairs, each digit
    ''' sent as its encode letter, then the two's-complement checksum byte and CR. The command needs
    ''' an even count of hex digits or the last Substring throws. Access "0800", model "03" and
    ''' command "10" give bytes 08 00 03 10, sum 0x1B, checksum 0xE5, and the frame ":AIAAADBAOF".
    ''' </summary>
    Sub mandarComando(ByVal comando As String, ByVal timeoutTime As Long)
        Dim dato As String = ":"
        Dim checksum As Integer = 0
        Dim data As String
        comando = Me.codigoAcceso & Me.idModelo & comando
        For a As Integer = 0 To comando.Length - 1 Step 2  'dos bytes con dos bytes
            data = comando.Substring(a, 2)
            checksum = checksum + Val("&h" & data)
            dato = dato & encode(data.Substring(0, 1))
            dato = dato & encode(data.Substring(1, 1))
        Next
        ' Hex of a negative Integer gives its 32-bit two's-complement digits, so the last two are
        ' the low byte: -0x1B gives "FFFFFFE5" and thus "E5".
        checksum = -checksum
        Do While checksum > &HFF
            checksum = checksum - &H100
        Loop
        data = Right("00" & Hex(checksum), 2)
        dato = dato & encode(data.Substring(0, 1))
        dato = dato & encode(data.Substring(1, 1))
        dato = dato & Chr(13)
        Me.bck.mandarString(dato, timeoutTime)
        ' Starts mainForm's TimerTx at 100 ms, tagged "TX", after each frame is sent.
        With mainForm.TimerTx
            .Tag = "TX" : .Interval = 100 : .Enabled = True
        End With
    End Sub

    Sub comandoModem(ByVal comando As String, ByVal timeout As Long)
        bck.commandToModem(comando, timeout)
    End Sub
    Sub mandarString(ByVal dato As String, ByVal timeoutTime As Long)
        Me.bck.mandarString(dato, timeoutTime)
    End Sub
    Property tipoEnlace() As tiposEnlace
        Get
            Return Me._tipoEnlace
        End Get
        Set(ByVal value As tiposEnlace)
            ' Changing the type closes the serial port so the new baud rate applies on the next
            ' open: 110 for MODEM and 4800 for both interface types. IP keeps the current rate.
            If value <> Me._tipoEnlace Then
                Me._tipoEnlace = value
                If bck.serie.IsOpen Then bck.serie.Close()
                Select Case Me._tipoEnlace
                    Case tiposEnlace.MODEM
                        bck.serie.BaudRate = 110
                    Case tiposEnlace.INTERFAZ, tiposEnlace.INTERFAZ_TECLADO
                        bck.serie.BaudRate = 4800
                End Select
            End If
            ' Copied even when unchanged, because the worker picks its tick length and send path
            ' from its own copy.
            Me.bck._tipoEnlace = Me._tipoEnlace
        End Set
    End Property
    Property codigoAcceso() As String
        Get
            Return Me._codigoAcceso
        End Get
        Set(ByVal value As String)
            ' Parses the text as hex and stores four upper-case digits: "800" gives "0800", "abc"
            ' gives "0ABC", text that is not hex gives "0000", and longer values keep their last
            ' four digits.
            Dim tmp As Double
            tmp = Val("&h" & value)
            Me._codigoAcceso = Right("0000" & Hex(tmp), 4)
        End Set
    End Property
    Property idModelo() As String
        Get
            Return Me._idModelo
        End Get
        Set(ByVal value As String)
            ' Same rule with two digits, so "3" gives "03".
            Dim tmp As Double
            tmp = Val("&h" & value)
            Me._idModelo = Right("00" & Hex(tmp), 2)
        End Set
    End Property
    ''' <summary>
    ''' All changes made through this property land here. An equal value is ignored. Otherwise the
    ''' worker's pending timeout is cleared, which ends loops polling _timeoutTime, and
    ''' estadoModemCambio is raised.
    ''' </summary>
    Private Property _estadoModem() As estadosModem
        Get
            Return Me.__estadoModem
        End Get
        Set(ByVal value As estadosModem)
            Dim prevVal As estadosModem
            If value = Me.__estadoModem Then Exit Property
            prevVal = Me.__estadoModem
            Me.__estadoModem = value
            Me.bck._timeoutTime = 0
            RaiseEvent estadoModemCambio(value, prevVal)
        End Set
    End Property
    Public ReadOnly Property estadoModem() As estadosModem
        Get
            Return Me._estadoModem
        End Get
    End Property

    ''' <summary>
    ''' Handles each worker report. It splits bck.datos into lines on CRLF or CR and, outside
    ''' keyboard mode, reads each line according to the last echoed AT command. CONNECT, CONNECT IP
    ''' and NO CARRIER set the state whatever was sent. The statics keep estadoComando and regA
    ''' between reports, so an echo and its reply may arrive in separate blocks.
    ''' </summary>
    Private Sub bck_progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bck.ProgressChanged
        Dim datos() As String
        Dim v As String
        Static estadoComando As String = ""
        Dim t As String
        Static regA As String = ""
        Dim lrc As Integer
        Dim vs As Double
        Dim cur As String
        Dim curInt As Integer
        Dim curDVal As Double
        Select Case e.ProgressPercentage
            Case modemBck.progresos.TIMEOUT
                RaiseEvent timeoutModem()
            Case modemBck.progresos.DATARECEIVED
                Try
                    datos = Me.bck.datos.Split(New String() {vbCrLf, Chr(13)}, System.StringSplitOptions.RemoveEmptyEntries)
                    ' Any received data counts as a response, so the timeout countdown and the
                    ' timeout count are reset before parsing.
                    Me.bck._timeoutTime = 0
                    Me.bck._timeoutCnt = 0
                    For Each v In datos
                        v = v.Trim
                        ' In keyboard-interface mode no parsing is done, and each line is passed
                        ' on as it is.
                        If Me.tipoEnlace = tiposEnlace.INTERFAZ_TECLADO Then
                            RaiseEvent respuestaModem(v)
                        ElseIf v.ToUpper.StartsWith("AT") Then
                            Select Case v.ToUpper
                                Case "AT"
                                    estadoComando = "AT"
                                Case "ATZ"
                                    estadoComando = "ATZ"
                                Case Else
                                    ' A dial echo leaves estadoComando as it was; the outcome
                                    ' comes from the CONNECT or NO CARRIER lines.
                                    If v.ToUpper.StartsWith("ATD") Then
                                    ElseIf v.ToUpper.StartsWith("ATS") Then
                                        estadoComando = "ATS"
                                        ' The echo restarts the wait for the value line, which may
                                        ' come in a later read; the "OK" that ends the read stops it.
                                        Me.bck._timeoutTime = Me.bck.lastTimeout
                                        ' Only the single character after "ATS" is kept, so
                                        ' "ATS7?" selects slot 7.
                                        regA = v.Substring(3, 1)
                                    End If
                            End Select
                        Else
                            Select Case v
                                Case "CONNECT IP"
                                    Me._estadoModem = estadosModem.CONECTADO
                                Case "CONNECT"
                                    Me._estadoModem = estadosModem.CONECTADO
                                Case "NO CARRIER"
                                    Me._estadoModem = estadosModem.DESCONECTADO
                                Case Else
                                    ' For an "AT" echo, any line other than "OK" marks the modem
                                    ' as not found.
                                    Select Case estadoComando
                                        Case "AT"
                                            If v = "OK" Then
                                                Me._estadoModem = estadosModem.DETECTADO
                                            Else
                                                Me._estadoModem = estadosModem.DESCONECTADO
                                            End If
                                            estadoComando = ""
                                        Case "ATD"
                                            If v = "CONNECT" Then
                                                Me._estadoModem = estadosModem.CONECTADO
                                            Else
                                                Me._estadoModem = estadosModem.DESCONECTADO
                                            End If
                                            estadoComando = ""
                                        Case "ATS"
                                            Select Case v
                                                Case "OK"
                                                    estadoComando = ""
                                                    regA = ""
                                                    Me.bck._timeoutTime = 0
                                                Case Else
                                                    ' Each line other than OK after an ATS echo is
                                                    ' stored as its numeric value, so "050" is kept as
                                                    ' "50" and text that is not a number as "0".
                                                    Me.registrosS(Val(regA)) = Val(v)
                                            End Select
                                        Case "ATZ"
                                            estadoComando = ""
                                        ' With no command pending, only lines starting with ":"
                                        ' are handled. They are decoded back to hex text and
                                        ' passed on only when the byte sum plus the last byte is 0
                                        ' or 0x100.
                                        Case ""
                                            cur = ""
                                            If v.StartsWith(":") Then
                                                'comando acl
                                                lrc = 0
                                                cur = ":"
                                                For curInt = 1 To v.Length - 1 Step 2
                                                    t = v.Substring(curInt, 2)
                                                    cur = cur & Me.decode(t.Substring(0, 1))
                                                    cur = cur & Me.decode(t.Substring(1, 1))
                                                Next
                                                lrc = 0
                                                ' Sums the byte pairs after ":" except the last
                                                ' pair, which is the checksum. For bytes 08 00 03 10
                                                ' the sum is 0x1B, and 0x1B + 0xE5 = 0x100, so that
                                                ' frame is accepted.
                                                For curInt = 1 To cur.Length - 3 Step 2
                                                    curDVal = Val("&h" & cur.Substring(curInt, 2))
                                                    lrc = lrc + curDVal
                                                Next
                                                ' Keeps the sum under 0x100, so vs lies between 0
                                                ' and 0x1FE.
                                                Do While lrc > &HFF
                                                    lrc -= &H100
                                                Loop
                                                vs = Val("&h" & cur.Substring(cur.Length - 2, 2)) + lrc
                                                If vs = &H100 Or vs = &H0 Then
                                                    RaiseEvent respuestaModem(cur)
                                                End If
                                            End If
                                    End Select
                            End Select
                        End If
                    Next
                Catch ex As Exception
                    RaiseEvent errorRespuestaModem()
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Switches the link to IP, which closes the serial port if the type changes. It then copies
    ''' the received UDP text into the worker and flags it, so the worker reports it on its next
    ''' pass.
    ''' </summary>
    Sub receiveIpData()
        Me.tipoEnlace = tiposEnlace.IP
        With bck
            .datos = udp.rxString : .udpData = True
        End With
    End Sub
    ''' <summary>
    ''' Background poller that owns the serial port and USB device and counts down the delay and
    ''' reply timers; the outer class reads its results through ProgressChanged and its fields.
    ''' </summary>
    Class modemBck
        Inherits System.ComponentModel.BackgroundWorker
        Protected _kill As Boolean
        Public working As Boolean = False
        Enum progresos As Byte
            TIMEOUT
            DATARECEIVED
        End Enum
        Protected Friend WithEvents serie As New IO.Ports.SerialPort
        Protected Friend WithEvents usb As serieUSB.classSerieUSB
        Private waitingEcho As Boolean = True
        ''' <summary>
        ''' Millisecond countdowns the worker lowers on each pass. _timer is a plain delay that the
        ''' dial methods set and poll; _timeoutTime is the reply wait, and TIMEOUT is reported when
        ''' it runs out.
        ''' </summary>
        Public _timer As Long = 0, _timeoutTime As Long = 0
        ''' <summary>
        ''' Counts expired reply waits; the parser resets it on any received data.
        ''' </summary>
        Public _timeoutCnt As ULong = 0
        Public responded As Boolean = False
        ''' <summary>
        ''' Last text sent, including its line ending, for repiteUltimoComando and for
        ''' puertoEscribir when it is called with empty text.
        ''' </summary>
        Protected Friend lastCommand As String = ""
        Protected Friend lastTimeout As Long = 0
        Protected Friend datos As String = ""
        ''' <summary>
        ''' Set by receiveIpData and USBonRead once datos holds new text; the worker reports it and
        ''' clears the flag.
        ''' </summary>
        Protected Friend udpData As Boolean = False
        Protected Friend _tipoEnlace As tiposEnlace = tiposEnlace.MODEM
        Protected Friend udp As receptorIP
        Protected Friend _portName As String = "COM1"
        Private _datosUSB As String = ""
        ''' <summary>
        ''' Starts the polling loop at once and sets the port to 110 baud, 8 data bits, no parity
        ''' and two stop bits, with DTR raised.
        ''' </summary>
        Sub New()
            Me.RunWorkerAsync()
            Me.serie.BaudRate = 110
            Me.serie.DataBits = 8
            Me.serie.DtrEnable = True
            Me.serie.Parity = IO.Ports.Parity.None
            Me.serie.StopBits = IO.Ports.StopBits.Two
            Me.WorkerReportsProgress = True : Me.WorkerSupportsCancellation = True
        End Sub

        ''' <summary>
        ''' Restarts the loop only after Kill has set _kill.
        ''' </summary>
        Sub Start()
            If Me._kill Then
                Me._kill = False
                Me.RunWorkerAsync()
            End If
        End Sub
        ''' <summary>
        ''' The loop tests _kill after each pass, so it stops once its current pass ends.
        ''' </summary>
        Sub Kill()
            Me._kill = True : Me.udp.kill = True
            Me.CancelAsync()
        End Sub
        ''' <summary>
        ''' Each pass sleeps one tick of i ms: 1500 in modem mode and 100 otherwise. Both countdowns
        ''' drop by i, so a 10000 ms timeout in modem mode fires after seven passes, about 10.5 s.
        ''' </summary>
        Private Sub trabajo() Handles Me.DoWork
            Dim i, lastBytesToRead As Int32
            Me.working = True
            lastBytesToRead = 0
            Try
                Do
                    Select Case Me._tipoEnlace
                        Case tiposEnlace.MODEM
                            i = 1500
                        Case tiposEnlace.INTERFAZ, tiposEnlace.INTERFAZ_TECLADO
                            i = 100
                        Case tiposEnlace.IP
                            i = 100
                    End Select
                    If Me._timer > 0 Then
                        Me._timer = Me._timer - i
                        If Me._timer < 0 Then Me._timer = 0
                    End If
                    If Me._timeoutTime > 0 Then
                        Me._timeoutTime = Me._timeoutTime - i
                        ' Reported once, on the pass where the countdown reaches zero or below,
                        ' since it is then no longer positive.
                        If Me._timeoutTime <= 0 Then
                            Me._timeoutCnt = Me._timeoutCnt + 1
                            Me.ReportProgress(modem.modemBck.progresos.TIMEOUT)
                        End If
                    End If
                    Try
                        If Me.serie.IsOpen Then
                            If Me.serie.BytesToRead > 0 Then
                                ' Serial input is read only when the byte count is the same on two
                                ' passes in a row, so a reply still arriving is gathered into one
                                ' block. The first pass with data only records the count.
                                If Me.serie.BytesToRead = lastBytesToRead Then
                                    Me.datos = Me.serie.ReadExisting
                                    Me.ReportProgress(modem.modemBck.progresos.DATARECEIVED)
                                End If
                                lastBytesToRead = serie.BytesToRead
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    ' UDP and USB text is already in datos, so only the report is made here.
                    If Me.udpData Then
                        Me.ReportProgress(modem.modemBck.progresos.DATARECEIVED)
                        Me.udpData = False
                    End If
                    Thread.Sleep(i)
                Loop While Me._kill = False
            Catch ex As Exception

            End Try
            Me.working = False
        End Sub
        ''' <summary>
        ''' A port named "USB", in any case, connects the USB device through mainForm's window
        ''' handle instead of opening the serial port. Any other name drops the USB device and
        ''' reopens the serial port under that name. Returns False when the open or the USB connect
        ''' fails.
        ''' </summary>
        Function openPort(ByVal port As String) As Boolean
            Me._portName = port
            If port.ToUpper <> "USB" Then
                Me.destruirUSB_SERIE()
                With Me.serie
                    If .IsOpen Then .Close()
                    .PortName = port
                    Try
                        .Open()
                    Catch ex As Exception
                        Return False
                    End Try
                End With
            Else
                If Me.serie.IsOpen Then Me.serie.Close()
                If Not Me.USBconectar(mainForm) Then Return False
            End If
            Return True
        End Function
        Sub closePort()
            With Me.serie
                If .IsOpen Then
                    .DiscardInBuffer() : .DiscardOutBuffer() : .Close()
                End If
            End With
            USBdesconectar()
        End Sub
        ''' <summary>
        ''' Records the text and timeout for resending and starts the reply countdown. It sends over
        ''' serial or USB, or over UDP in IP mode.
        ''' </summary>
        Sub mandarString(ByVal dato As String, ByVal timeoutTime As Long)
            Me.lastCommand = dato
            Me.lastTimeout = timeoutTime
            Me._timeoutTime = timeoutTime
            Me.responded = False
            Select Case Me._tipoEnlace
                Case tiposEnlace.MODEM, tiposEnlace.INTERFAZ, tiposEnlace.INTERFAZ_TECLADO
                    puertoEscribir(dato)
                Case tiposEnlace.IP
                    Me.udp.tx(dato)
            End Select
        End Sub
        ''' <summary>
        ''' Appends CRLF and sends, returning False only when the serial port is closed and the port
        ''' name is not "USB".
        ''' </summary>
        Function commandToModem(ByVal comando As String, ByVal timeoutTime As Long) As Boolean
            If Me.serie.IsOpen Then
                Me.waitingEcho = True

                Me.mandarString(comando & vbCrLf, timeoutTime)
            Else
                If Me._portName.ToUpper <> "USB" Then
                    Return False
                Else
                    Me.waitingEcho = True
                    Me.mandarString(comando & vbCrLf, timeoutTime)
                End If
            End If
            Return True
        End Function

        ''' <summary>
        ''' Empty text resends lastCommand. The write goes to USB when the port name is "USB" and to
        ''' the serial port otherwise; it returns False when neither is available.
        ''' </summary>
        Function puertoEscribir(ByVal dato As String) As Boolean
            If dato <> "" Then
                Me.lastCommand = dato
            End If
            Select Case Me._portName.ToUpper
                Case "USB"
                    If Me.usb Is Nothing Then Return False
                    USBWrite(lastCommand)
                    Return True
                Case Else
                    If Me.serie.IsOpen Then
                        Me.serie.Write(Me.lastCommand)
                        Return True
                    Else
                        Return False
                    End If
            End Select
        End Function

        ''' <summary>
        ''' Drops each input report's first byte, cuts the rest at the first zero byte, then decodes
        ''' it as UTF-8 and appends it to _datosUSB.
        ''' </summary>
        Private Sub USBonRead() Handles usb.Read
            Dim trimtoLen As New List(Of Byte)
            trimtoLen.AddRange(Me.usb.worker.BufferIn)
            trimtoLen.RemoveAt(0)
            If trimtoLen.Contains(&H0) Then
                Dim z As Int32 = trimtoLen.IndexOf(&H0)
                trimtoLen.RemoveRange(z, trimtoLen.Count - z)
            End If
            Me._datosUSB = Me._datosUSB & System.Text.Encoding.UTF8.GetString(trimtoLen.ToArray)
            ' Text builds up until a CR arrives, and then the lines up to the last CR are passed on
            ' and the rest is kept for the next read. The next write clears it.
            If Me._datosUSB.Contains(Chr(13)) Then
                Me.datos = Me._datosUSB.Substring(0, Me._datosUSB.LastIndexOf(Chr(13)) + 1)
                Me._datosUSB = Me._datosUSB.Substring(Me.datos.Length)
                Me.udpData = True
            End If
            Me.usb.worker.timeoutTime(0)
        End Sub
        ''' <summary>
        ''' Each output report is a zero byte, a length byte and the UTF-8 bytes, so "AT" with CRLF
        ''' becomes 00 04 41 54 0D 0A. A payload over 255 bytes makes CByte throw.
        ''' </summary>
        Private Sub USBWrite(ByVal bufferOut As String)
            Dim uEnc As New System.Text.UTF8Encoding
            Me._datosUSB = ""
            Dim tmp As New List(Of Byte)
            tmp.AddRange(uEnc.GetBytes(bufferOut))
            tmp.Insert(0, CByte(tmp.Count))
            tmp.Insert(0, &H0)
            Me.usb.worker.Write(tmp.ToArray)
        End Sub

        Private Sub USBonTimeout() Handles usb.Timeout
        End Sub
        Private Sub USBonPlugged() Handles usb.Plugged
            Me._datosUSB = ""
        End Sub
        Private Sub USBonUnplugged() Handles usb.Unplugged
            Me._datosUSB = ""
        End Sub
        Private Sub USBonChange() Handles usb.Changed
        End Sub
        ''' <summary>
        ''' Creates the device object only when none exists, then connects it using the form's
        ''' window handle.
        ''' </summary>
        Private Function USBconectar(ByRef f As Form) As Boolean
            Me._datosUSB = ""
            If Me.usb Is Nothing Then Me.crearUSB_SERIE(USB_PRODUCT_ID)
            Return Me.usb.Conectar(f.Handle)
        End Function
        ''' <summary>
        ''' Sends a 65-byte report of zeros, disconnects, then pumps messages until the USB worker
        ''' is idle before dropping the object, so the next USBconectar creates a new one.
        ''' </summary>
        Private Sub USBdesconectar()
            Me._datosUSB = ""
            If Me.usb Is Nothing Then Exit Sub
            Dim tmp As New List(Of Byte)
            For i As Integer = 0 To 64
                tmp.Add(0)
            Next
            Me.usb.worker.Write(tmp.ToArray)
            Me.usb.Desconectar()
            Do While Me.usb.worker.IsBusy
                Application.DoEvents()
            Loop
            Me.usb = Nothing
        End Sub
        ''' <summary>
        ''' Replaces any existing device object with a new one for the given product ID and, unless
        ''' one is given, the default vendor ID.
        ''' </summary>
        Private Sub crearUSB_SERIE(ByVal productID As Int16, Optional ByVal vendorID As Int16 = &H4D8S)
            Me._datosUSB = ""
            If Me.usb Is Nothing = False Then
                Me.usb = Nothing
            End If
            Me.usb = New serieUSB.classSerieUSB(vendorID, productID, 64, 64)
        End Sub

        ''' <summary>
        ''' Disconnects and stops the USB object, then drops it; it does nothing when there is none.
        ''' </summary>
        Private Sub destruirUSB_SERIE()
            Me._datosUSB = ""
            If Me.usb Is Nothing Then Exit Sub
            Me.usb.Desconectar() : Me.usb.Kill()
            If Me.usb Is Nothing = False Then Me.usb = Nothing
        End Sub

    End Class

End Class
End Namespace
