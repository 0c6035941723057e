' Stand-in for the serial port, which Mono cannot serve here (its SerialPort never raises DataReceived
' and cannot open a pseudo-terminal): the port COM<n> is the file COM<n> in the working folder, a FIFO
' that the scale stand-in stubs/vaha.sh writes into. Only the members that spicky calls.
Imports System.Text
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialPort
        Public BaudRate As Integer
        Public StopBits As StopBits
        Public Parity As Parity
        Public Handshake As Handshake
        Public ReadTimeout As Integer = -1
        Public Property IsOpen As Boolean
        Public Event DataReceived As SerialDataReceivedEventHandler

        Private ReadOnly PortName As String
        Private ReadOnly Buffer As New StringBuilder

        Public Sub New(ByVal portName As String)
            Me.PortName = portName
        End Sub

        Public Sub Open()
            If Not File.Exists(PortName) Then Throw New IOException("The port '" & PortName & "' does not exist.")
            IsOpen = True
            Dim reader As New Thread(AddressOf ReadPort)
            reader.IsBackground = True
            reader.Start()
        End Sub

        ' Reads what the scale writes, and raises DataReceived off this thread, until the port closes.
        ' When the writer goes away, the next one is waited for.
        Private Sub ReadPort()
            Dim bytes(1023) As Byte
            While IsOpen
                Using fifo As New FileStream(PortName, FileMode.Open, FileAccess.Read)
                    Dim n As Integer = fifo.Read(bytes, 0, bytes.Length)
                    While n > 0 AndAlso IsOpen
                        SyncLock Buffer
                            Buffer.Append(Encoding.ASCII.GetString(bytes, 0, n))
                            Monitor.PulseAll(Buffer)
                        End SyncLock
                        ThreadPool.QueueUserWorkItem(Sub(state) RaiseEvent DataReceived(Me, Nothing))
                        n = fifo.Read(bytes, 0, bytes.Length)
                    End While
                End Using
            End While
        End Sub

        Public Sub Close()
            If Not IsOpen Then Return
            IsOpen = False
            ' A reader that still waits for a writer is let go by one that opens and closes at once.
            Dim release As New Thread(Sub() File.OpenWrite(PortName).Close())
            release.IsBackground = True
            release.Start()
        End Sub

        Public Sub DiscardInBuffer()
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock Buffer
                Buffer.Length = 0
            End SyncLock
        End Sub

        ' Waits up to ReadTimeout ms for a whole line, and gives it without its LF.
        Public Function ReadLine() As String
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock Buffer
                While Buffer.ToString.IndexOf(vbLf) < 0
                    If Not Monitor.Wait(Buffer, ReadTimeout) Then Throw New TimeoutException()
                End While
                Dim eol As Integer = Buffer.ToString.IndexOf(vbLf)
                ReadLine = Buffer.ToString(0, eol)
                Buffer.Remove(0, eol + 1)
            End SyncLock
        End Function
    End Class

End Namespace
