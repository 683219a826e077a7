''' <summary>
''' Never shown: it holds the serial port, and its own thread takes the robot's replies.
''' </summary>
Public Class Form1

    Public Sub New()
        InitializeComponent()
        ' OpenPort waits without pumping messages, and Mono never raises DataReceived, so the
        ' replies are read here, on a thread that outlives every Open and Close of the port.
        Dim reader As New System.Threading.Thread(AddressOf ReadReplies)
        reader.IsBackground = True
        reader.Start()
    End Sub

    ' A reply is the command byte, then the value. Only a reply to the command in progress
    ' (comp) sets inval, then flag, which ends that command's wait.
    Private Sub ReadReplies()
        Dim reply(1) As Byte, got As Integer = 0
        Do
            Try
                Do While SerialPort1.IsOpen AndAlso SerialPort1.BytesToRead > 0
                    reply(got) = SerialPort1.ReadByte()
                    got += 1
                    If got = 2 Then
                        got = 0
                        If reply(0) = comp Then
                            inval = reply(1)
                            flag = 1
                        End If
                    End If
                Loop
                If Not SerialPort1.IsOpen Then got = 0
            Catch ex As Exception
                ' The port was closed under the read: start over with the next reply.
                got = 0
            End Try
            System.Threading.Thread.Sleep(1)
        Loop
    End Sub
End Class
