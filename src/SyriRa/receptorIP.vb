Imports System.Threading
Imports System.Net
Imports System.Net.Sockets

Namespace SyriRa
''' <summary>
''' Receives UDP datagrams on a background thread and hands each one to the form through Invoke.
''' Replies from tx go to the sender of the last datagram received.
''' </summary>
Public Class receptorIP
    Dim ipep, sender As IPEndPoint ' Permite realizar una transformacion de la direccion IP
    Dim remote As EndPoint ' Identifica una determinada direccion y puerto de red
    Dim sock As Socket ' Permite enviar o recibir datos mediante el puerto punto a punto
    Public connected, kill As Boolean
    ''' <summary>
    ''' New Byte(1024) gives 1025 bytes. A larger datagram raises MessageSize, and rxProc skips it.
    ''' </summary>
    Public rxData() As Byte = New Byte(1024) {}
    Public rxString As String = ""
    Dim rxIpLen As Integer ' Almacena el numero de bytes recibidos
    Dim invokeRxData As MethodInvoker
    Dim form As Form
    Dim rxThread As Thread

    ''' <summary>
    ''' The thread starts at once but reads nothing until connect(True, port) binds a socket. The
    ''' socket created here is closed and replaced by connect.
    ''' </summary>
    Public Sub New(ByRef targetRx As MethodInvoker, ByVal form As Form)
        Me.form = form
        kill = False
        connected = False
        invokeRxData = targetRx
        rxThread = New Thread(AddressOf rxProc)
        sender = New IPEndPoint(IPAddress.Any, 0)
        remote = sender
        ipep = New IPEndPoint(IPAddress.Any, 8025)
        sock = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
        sock.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, 1)
        rxThread.Start()
    End Sub

    Public Sub stopThread()
        rxThread.Abort()
    End Sub

    ''' <summary>
    ''' True opens and False closes. A call that matches the current state does nothing. Returns the
    ''' resulting state.
    ''' </summary>
    Public Function connect(ByVal con As Boolean, ByVal port As Integer) As Boolean
        If connected = True And con = False Then
            connected = False
            sock.Close()
        ElseIf connected = False And con = True Then
            ipep.Port = port
            sock.Close()
            sock = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
            sock.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, 1)
            sock.Bind(ipep)
            connected = True
        End If
        connect = connected
    End Function

    Public Sub tx(ByVal data As String)
        Dim txBytes As Byte()
        Try
            txBytes = System.Text.Encoding.Default.GetBytes(data)
            ' remote is the last sender. Until a datagram arrives, it is IPAddress.Any with port
            ' 0.
            sock.SendTo(txBytes, txBytes.Count, SocketFlags.None, remote)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rxProc()
        While Not kill
            ' Polls every 100 ms instead of blocking, so setting kill ends the loop within about
            ' one interval.
            Try
                If connected AndAlso sock.Available > 0 Then
                    Try
                        ' rxData and rxString are overwritten by each datagram. Invoke waits for the
                        ' form handler to return, so the next datagram is read only after that.
                        rxIpLen = sock.ReceiveFrom(rxData, remote)
                    Catch ex As SocketException When ex.SocketErrorCode = SocketError.MessageSize
                        Continue While
                    End Try
                    ' Decoded with Encoding.Default, as tx encodes.
                    rxString = System.Text.Encoding.Default.GetString(rxData, 0, rxIpLen)
                    form.Invoke(invokeRxData)
                End If
            Catch ex As ObjectDisposedException
                ' connect(False) closed the socket between the check and the read.
            End Try
            Thread.Sleep(100)
        End While
    End Sub

End Class
End Namespace
