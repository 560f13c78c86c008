' Stand-in for the alarm panel, a device that is not here. It speaks the panel's side of the IP
' link as modem.vb and modComunicaciones.vb define it: it calls the program with "CONNECT IP" by
' UDP, then answers each frame (":" and letter-coded hex bytes: access code, model, command,
' arguments, checksum; CR) with one reply frame in the layout the program parses. It keeps its
' own state: a memory image, arming, partition, PGM and excluded zones, a clock and a few stored
' events. Stopping it sends "NO CARRIER".
'
' Start: mono PanelSimulado.exe [program's UDP port, 8025] [access code, 0800] [host, 127.0.0.1]
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class PanelSimulado
    Public Const ARMADO As UShort = &H1, PRESENTE As UShort = &H2, SIRENA As UShort = &H20
    Public Const SIN_DEMORA As UShort = &H100, LISTO As UShort = &H800, PGM1 As UShort = &H4000, PGM2 As UShort = &H8000

    Public ReadOnly memoria(1023) As Byte
    Public status As UShort = LISTO
    Public zonasVioladas, zonasExcluidas, memoriaRobo, fallas As UShort
    ' Bit 0 is PGM1 ... bit 7 is PGM8.
    Public pgm As Byte
    Public particion As Byte = 1
    ' The panel's clock runs this far from the machine's.
    Public desfase As TimeSpan
    ' Stored events, six bytes each as the program reads them; 0D hands them out in order.
    Public ReadOnly eventos As New Queue(Of Byte())

    Private ReadOnly codigo As String
    Private ReadOnly programa As IPEndPoint
    Private ReadOnly sock As New UdpClient(0)
    Private ultimaTrama As DateTime = DateTime.MinValue
    Private detenido As Boolean

    Public Sub New(ByVal host As String, ByVal puerto As Integer, Optional ByVal codigo As String = "0800")
        Me.codigo = codigo
        programa = New IPEndPoint(IPAddress.Parse(host), puerto)
        Dim ahora As DateTime = DateTime.Now
        agregarEvento(&H1, 3, ahora.AddHours(-5))
        agregarEvento(&H81, 3, ahora.AddHours(-4))
        agregarEvento(&H2, 1, ahora.AddHours(-3))
        agregarEvento(&H82, 1, ahora.AddHours(-2))
        agregarEvento(&H3, 0, ahora.AddHours(-1))
        agregarEvento(&H4, 1261, ahora)
    End Sub

    ' Packs the date and the parameter the way the :0D handler unpacks them.
    Public Sub agregarEvento(ByVal id As Byte, ByVal parametro As Integer, ByVal fecha As DateTime)
        Dim resto As Integer = parametro Mod 1000
        Dim c0 As Integer = ((fecha.Minute And 7) << 5) Or (((parametro \ 1000) And 7) << 2) Or ((resto >> 8) And 3)
        Dim c1 As Integer = (fecha.Hour << 3) Or (fecha.Minute >> 3)
        Dim c2 As Integer = ((fecha.Month And 7) << 5) Or fecha.Day
        Dim c3 As Integer = ((fecha.Year - 2000) << 1) Or (fecha.Month >> 3)
        eventos.Enqueue(New Byte() {id, CByte(resto And &HFF), CByte(c0), CByte(c1), CByte(c2), CByte(c3)})
    End Sub

    ' Listens for frames and, while none arrives, calls the program every two seconds.
    Public Sub Iniciar()
        Dim escucha As New Thread(AddressOf recibir) With {.IsBackground = True}
        escucha.Start()
        Dim llamada As New Thread(Sub()
                                      Do Until detenido
                                          If (DateTime.Now - ultimaTrama).TotalSeconds > 3 Then enviar("CONNECT IP")
                                          Thread.Sleep(2000)
                                      Loop
                                  End Sub) With {.IsBackground = True}
        llamada.Start()
    End Sub

    Public Sub Detener()
        detenido = True
        enviar("NO CARRIER")
        sock.Close()
    End Sub

    Private Sub enviar(ByVal texto As String)
        Dim datos As Byte() = Text.Encoding.ASCII.GetBytes(texto & vbCr)
        Try
            sock.Send(datos, datos.Length, programa)
        Catch ex As SocketException
        End Try
    End Sub

    Private Sub recibir()
        Dim origen As New IPEndPoint(IPAddress.Any, 0)
        Do Until detenido
            Dim texto As String
            Try
                texto = Text.Encoding.ASCII.GetString(sock.Receive(origen))
            Catch ex As Exception
                Continue Do
            End Try
            For Each trama As String In texto.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If trama.StartsWith(":") Then
                    ultimaTrama = DateTime.Now
                    Dim respuesta As String = Atender(trama)
                    If respuesta IsNot Nothing Then enviar(respuesta)
                End If
            Next
        Loop
    End Sub

    ''' <summary>
    ''' Answers one frame from the program with the reply frame, or Nothing when none is due.
    ''' </summary>
    Public Function Atender(ByVal trama As String) As String
        Dim b As Byte() = decodificar(trama)
        If b Is Nothing OrElse b.Length < 5 OrElse b.Sum(Function(x) CInt(x)) Mod 256 <> 0 Then Return trama_(&HFF)
        If b(0).ToString("X2") & b(1).ToString("X2") <> codigo Then Return trama_(&HFF)
        Dim args As Byte() = b.Skip(4).Take(b.Length - 5).ToArray()
        Select Case b(3)
            Case &H2 : Return estado(&H2)
            Case &HC : Return estado(&HC)
            Case &H3
                status = CUShort((status And Not (LISTO Or PRESENTE Or SIN_DEMORA)) Or ARMADO Or If(args(0) >= 2, PRESENTE, 0US) Or If(args(0) Mod 2 = 1, SIN_DEMORA, 0US))
                Return estado(&H2)
            Case &H4
                status = LISTO
                Return estado(&H2)
            Case &HB
                status = status Or SIRENA
                Return estado(&H2)
            Case &H9
                pgm = args(0)
                Return estado(&H2)
            Case &HF
                particion = CByte(args(0) + 1)
                Return estado(&H2)
            Case &H7
                zonasExcluidas = CUShort(args(0) Or (CInt(args(1)) << 8))
                Return estado(&H2)
            Case &H8
                desfase = New DateTime(2000 + args(4), args(3), args(2), args(1), args(0), 0) - DateTime.Now
                Return hora(&H8)
            Case &HA : Return hora(&HA)
            Case &HD
                Dim registros As New List(Of Byte)
                For i As Integer = 1 To args(0)
                    If eventos.Count = 0 Then Exit For
                    registros.AddRange(eventos.Dequeue())
                Next
                Return trama_(&HD, registros.ToArray())
            Case &H0
                Dim dir As Integer = args(0) Or (CInt(args(1)) << 8)
                Return trama_(&H0, memoria.Skip(dir).Take(args(2)).ToArray())
            Case &H1
                Dim dir As Integer = args(0) Or (CInt(args(1)) << 8)
                Array.Copy(args, 2, memoria, dir, args.Length - 2)
                Return trama_(&H1)
            Case &H5 : Return "NO CARRIER"
        End Select
        Return trama_(&HFF)
    End Function

    ' Status and fault replies: four words low byte first, then the PGM and partition arguments.
    Private Function estado(ByVal respuesta As Byte) As String
        Dim st As Integer = status Or If((pgm And 1) <> 0, PGM1, 0) Or If((pgm And 2) <> 0, PGM2, 0)
        Dim palabras As Integer() = {If(respuesta = &HC, fallas, zonasVioladas), zonasExcluidas, memoriaRobo, st}
        Dim datos As New List(Of Byte)
        For Each p As Integer In palabras
            datos.Add(CByte(p And &HFF))
            datos.Add(CByte(p >> 8))
        Next
        datos.Add(CByte(&H40 Or (pgm >> 2)))
        datos.Add(CByte(particion - 1))
        Return trama_(respuesta, datos.ToArray())
    End Function

    ' Minute, hour, day, month and two-digit year, as escribirHora sends them; :0A answers a read,
    ' :08 a write.
    Private Function hora(ByVal respuesta As Byte) As String
        Dim t As DateTime = DateTime.Now + desfase
        Return trama_(respuesta, {CByte(t.Minute), CByte(t.Hour), CByte(t.Day), CByte(t.Month), CByte(t.Year Mod 100)})
    End Function

    ' Each hex digit travels as a letter, "A" for 0 to "P" for F; the checksum makes the bytes add
    ' up to a multiple of 256.
    Private Shared Function trama_(ByVal codigo As Byte, Optional ByVal datos As Byte() = Nothing) As String
        Dim bytes As New List(Of Byte) From {codigo}
        If datos IsNot Nothing Then bytes.AddRange(datos)
        bytes.Add(CByte((256 - bytes.Sum(Function(x) CInt(x)) Mod 256) Mod 256))
        Dim sb As New Text.StringBuilder(":")
        For Each x As Byte In bytes
            sb.Append(Chr(&H41 + (x >> 4))).Append(Chr(&H41 + (x And &HF)))
        Next
        Return sb.ToString()
    End Function

    Private Shared Function decodificar(ByVal trama As String) As Byte()
        Dim letras As String = trama.Substring(1).Trim()
        If letras.Length Mod 2 <> 0 OrElse letras.Any(Function(c) c < "A"c OrElse c > "P"c) Then Return Nothing
        Dim b(letras.Length \ 2 - 1) As Byte
        For i As Integer = 0 To b.Length - 1
            b(i) = CByte(((Asc(letras(2 * i)) - &H41) << 4) Or (Asc(letras(2 * i + 1)) - &H41))
        Next
        Return b
    End Function

    Public Shared Sub Main(ByVal args As String())
        Dim puerto As Integer = If(args.Length > 0, CInt(args(0)), 8025)
        Dim codigo As String = If(args.Length > 1, args(1), "0800")
        Dim host As String = If(args.Length > 2, args(2), "127.0.0.1")
        Dim panel As New PanelSimulado(host, puerto, codigo)
        panel.Iniciar()
        Console.WriteLine("Panel simulado: llama a " & host & ":" & puerto & ", código " & codigo & ". Enter lo detiene.")
        ' Without a console (end of input) it runs until it is killed.
        If Console.ReadLine() Is Nothing Then Thread.Sleep(Timeout.Infinite)
        panel.Detener()
    End Sub
End Class
