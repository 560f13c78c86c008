' Stand-in for the outside USB-HID library serieUSB (the "USB" port of modem.vb).
' There is no USB device on this machine: it holds only the members modem.vb calls and
' always reports that no device is plugged, so nothing is ever read or written.
Namespace serieUSB
    Public Class classSerieUSB
        Public Event Read()
        Public Event Timeout()
        Public Event Plugged()
        Public Event Unplugged()
        Public Event Changed()

        Public ReadOnly worker As New usbWorker

        Public Sub New(ByVal vendorID As Int16, ByVal productID As Int16, ByVal inLength As Integer, ByVal outLength As Integer)
            worker.BufferIn = New Byte(inLength) {}
        End Sub

        ' No device is plugged, so the link never opens.
        Public Function Conectar(ByVal handle As IntPtr) As Boolean
            Return False
        End Function

        Public Sub Desconectar()
        End Sub

        Public Sub Kill()
        End Sub

        Public Class usbWorker
            Public BufferIn As Byte()

            Public ReadOnly Property IsBusy() As Boolean
                Get
                    Return False
                End Get
            End Property

            ' Nothing is plugged: nothing is written.
            Public Function Write(ByVal data As Byte()) As Boolean
                Return False
            End Function

            Public Sub timeoutTime(ByVal milliseconds As Integer)
            End Sub
        End Class
    End Class
End Namespace
