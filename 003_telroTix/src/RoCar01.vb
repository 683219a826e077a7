''' <summary>
''' Drives a device over a serial port with two-byte commands and turns its replies into return
''' values and change events. Each command method clears the shared flag, delay and inval fields,
''' writes an opcode and argument through Form1's SerialPort1, then spins until flag becomes 1 or a
''' counter passes 100000000, and reads its result from inval. Input methods preload inval with 256
''' so that a reply that never arrives leaves a value no byte can take. Constructing the class opens
''' the port by probing COM1 to COM16. StartEvent then polls the sensor chosen by SetEvent and
''' raises an event when its reading changes, until StopEvent or ClosePort sets EventSelect to 0.
''' </summary>
Public Class RoCar01
    ''' <summary>
    ''' Created only to reach its SerialPort1; as a field initializer it exists before the
    ''' constructor body calls OpenPort.
    ''' </summary>
    Dim serial As New Form1
    ''' <summary>
    ''' Reused frame: opcode in element 0 and argument in element 1, exactly two bytes since the
    ''' bound is 1.
    ''' </summary>
    Dim Command(1) As Byte
    Dim delay As Long

    Public Event DIPsChanged(ByVal byDIP As Byte)
    ''' <summary>
    ''' These constants are the EventSelect values StartEvent recognises; any other nonzero value
    ''' polls no sensor but still raises SensorAsked.
    ''' </summary>
    Const DipSwitch = 1
    ''' <summary>
    ''' In each flag pair, element 0 holds the last reported reading and element 1 the newest one.
    ''' </summary>
    Dim dipflag(1) As Integer
    Public Event CamsChanged(ByVal byCam As Byte)
    Const CamSwitch = 2
    Dim camflag(1) As Integer
    Public Event TempChanged(ByVal byTemp As Byte)
    Const TempSwitch = 3
    Dim tempflag(1) As Integer
    Public Event TouchsChanged(ByVal byTouch As Byte)
    Const TouchsSwitch = 4
    Dim touchsflag(1) As Integer
    Public Event MicsChanged(ByVal byMic As Byte)
    Const MicsSwitch = 5
    Dim Micsflag(1) As Integer

    Public Event SensorAsked()

    Public Function LEDsOut(ByVal bySetno As Byte, ByVal byDec As Byte) As Integer
        flag = 0
        delay = 0
        inval = 0
        ' Set 2 uses opcode &H45 and every other set number &H4C; comp is kept equal to the opcode
        ' actually sent.
        comp = &H4C
        Command(0) = &H4C
        If bySetno = 2 Then
            comp = &H45
            Command(0) = &H45
        End If
        ' The pattern is sent inverted, e.g. byDec 5 goes out as 250 and 0 as 255.
        Command(1) = 255 - byDec
        serial.SerialPort1.Write(Command, 0, 2)
        ' DoEvents keeps the program responsive while waiting for flag to turn 1; if the count
        ' passes 100000000 first, the method returns whatever inval holds, here 0.
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        LEDsOut = inval
    End Function
    Public Function MotorsOut(ByVal chWheel As Char, ByVal chDirection As Char) As Integer
        flag = 0
        delay = 0
        inval = 0
        comp = &H4D
        Command(0) = &H4D
        ' Each wheel and direction maps to one bit: left forward 1, left back 2, right forward 4,
        ' right back 8; any other pair sends 0.
        If ((chDirection = "F") Or (chDirection = "f")) And ((chWheel = "L") Or (chWheel = "l")) Then
            Command(1) = &H1
        ElseIf ((chDirection = "B") Or (chDirection = "b")) And ((chWheel = "L") Or (chWheel = "l")) Then
            Command(1) = &H2
        ElseIf ((chDirection = "F") Or (chDirection = "f")) And ((chWheel = "R") Or (chWheel = "r")) Then
            Command(1) = &H4
        ElseIf ((chDirection = "B") Or (chDirection = "b")) And ((chWheel = "R") Or (chWheel = "r")) Then
            Command(1) = &H8
        Else
            Command(1) = 0
        End If
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        MotorsOut = inval
    End Function
    Public Function MoveC(ByVal chDirection As Char) As Integer
        flag = 0
        delay = 0
        inval = 0
        comp = &H4D
        Command(0) = &H4D
        ' Both-wheel moves combine those bits: F is 1+4=5, B is 2+8=&HA, R is left forward plus
        ' right back 1+8=9, L is 2+4=6.
        If chDirection = "F" Or chDirection = "f" Then
            Command(1) = &H5
        ElseIf chDirection = "B" Or chDirection = "b" Then
            Command(1) = &HA
        ElseIf chDirection = "R" Or chDirection = "r" Then
            Command(1) = &H9
        ElseIf chDirection = "L" Or chDirection = "l" Then
            Command(1) = &H6
        Else
            Command(1) = 0
        End If
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        MoveC = inval
    End Function
    Public Function MusicOut(ByVal iTone As Integer, ByVal iDuration As Integer) As Integer
        flag = 0
        delay = 0
        inval = 0
        ' Only the listed tone values get codes, 0 up to &H23 in ascending order; any other value
        ' falls to &H24, the same code the second exchange sends.
        If iTone = 10 Then
            Command(1) = &H0
        ElseIf iTone = 15 Then
            Command(1) = &H1
        ElseIf iTone = 20 Then
            Command(1) = &H2
        ElseIf iTone = 25 Then
            Command(1) = &H3
        ElseIf iTone = 30 Then
            Command(1) = &H4
        ElseIf iTone = 40 Then
            Command(1) = &H5
        ElseIf iTone = 45 Then
            Command(1) = &H6
        ElseIf iTone = 50 Then
            Command(1) = &H7
        ElseIf iTone = 55 Then
            Command(1) = &H8
        ElseIf iTone = 60 Then
            Command(1) = &H9
        ElseIf iTone = 65 Then
            Command(1) = &HA
        ElseIf iTone = 70 Then
            Command(1) = &HB
        ElseIf iTone = 110 Then
            Command(1) = &HC
        ElseIf iTone = 115 Then
            Command(1) = &HD
        ElseIf iTone = 120 Then
            Command(1) = &HE
        ElseIf iTone = 125 Then
            Command(1) = &HF
        ElseIf iTone = 130 Then
            Command(1) = &H10
        ElseIf iTone = 140 Then
            Command(1) = &H11
        ElseIf iTone = 145 Then
            Command(1) = &H12
        ElseIf iTone = 150 Then
            Command(1) = &H13
        ElseIf iTone = 155 Then
            Command(1) = &H14
        ElseIf iTone = 160 Then
            Command(1) = &H15
        ElseIf iTone = 165 Then
            Command(1) = &H16
        ElseIf iTone = 170 Then
            Command(1) = &H17
        ElseIf iTone = 210 Then
            Command(1) = &H18
        ElseIf iTone = 215 Then
            Command(1) = &H19
        ElseIf iTone = 220 Then
            Command(1) = &H1A
        ElseIf iTone = 225 Then
            Command(1) = &H1B
        ElseIf iTone = 230 Then
            Command(1) = &H1C
        ElseIf iTone = 240 Then
            Command(1) = &H1D
        ElseIf iTone = 245 Then
            Command(1) = &H1E
        ElseIf iTone = 250 Then
            Command(1) = &H1F
        ElseIf iTone = 255 Then
            Command(1) = &H20
        ElseIf iTone = 260 Then
            Command(1) = &H21
        ElseIf iTone = 265 Then
            Command(1) = &H22
        ElseIf iTone = 270 Then
            Command(1) = &H23
        Else
            Command(1) = &H24
        End If

        Command(0) = &H5A
        comp = &H5A
        serial.SerialPort1.Write(Command, 0, 2)

        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        ' iDuration 0~255
        Sleep(iDuration * 100)
        ' Sleep blocks the thread for iDuration*100 ms, e.g. 5 gives 500 ms, without DoEvents; the
        ' &H24 exchange follows, and only its reply becomes the result.
        flag = 0
        delay = 0
        inval = 0
        Command(0) = &H5A
        comp = &H5A
        Command(1) = &H24
        serial.SerialPort1.Write(Command, 0, 2)

        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        MusicOut = inval
    End Function
    Public Function SSDisplayOut(ByVal bySetno As Byte, ByVal byDec As Byte) As Integer
        flag = 0
        delay = 0
        inval = 0
        comp = &H47
        Command(0) = &H47
        If bySetno = 2 Then
            comp = &H53
            Command(0) = &H53
        End If
        ' Unlike LEDsOut, the value is sent unchanged.
        Command(1) = byDec
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        SSDisplayOut = inval
    End Function
    Public Function WaitN(ByVal i As Integer) As Integer
        ' Pending events are processed once before blocking for i milliseconds; nothing assigns
        ' the result, so it returns 0.
        Application.DoEvents()
        Sleep(i)
    End Function
    Public Function CamsIn() As Integer
        flag = 0
        delay = 0
        inval = &H100
        comp = &H42
        Command(0) = &H42
        Command(1) = 0
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        ' Bits 0 and 2 swap and bit 1 stays, higher bits drop: 1 gives 4, 4 gives 1, 3 gives 6. A
        ' timeout value of 256 decodes to 0.
        inval = ((inval And &H4) / 4) + ((inval And &H1) * 4) + (inval And &H2)
        CamsIn = inval
    End Function
    Public Function DIPsIn() As Integer
        flag = 0
        delay = 0
        inval = &H100
        comp = &H44
        Command(0) = &H44
        Command(1) = 0
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        DIPsIn = inval
    End Function
    Public Function MicsIn() As Integer
        flag = 0
        delay = 0
        inval = &H100
        comp = &H50
        Command(0) = &H50
        Command(1) = 0
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        MicsIn = inval
    End Function
    Public Function TempIn() As Integer
        flag = 0
        delay = 0
        inval = &H100
        comp = &H54
        Command(0) = &H54
        Command(1) = 0
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        ' A zero reading is reported as 1; a timeout still returns 256.
        If inval = 0 Then
            inval = 1
        End If
        TempIn = inval
    End Function
    Public Function TouchsIn() As Integer
        flag = 0
        delay = 0
        inval = &H100
        ' Same opcode as CamsIn; only the decoding below differs.
        comp = &H42
        Command(0) = &H42
        Command(1) = 0
        serial.SerialPort1.Write(Command, 0, 2)
        Do
            Application.DoEvents()
            delay = delay + 1
        Loop Until (flag = 1) Or (delay > 100000000)
        ' Bits 3 and 4 shifted down to 0..3, e.g. &H10 gives 2 and &H18 gives 3; 256 from a
        ' timeout gives 0.
        TouchsIn = (inval And &H18) / &H8
    End Function
    Public Function OpenPort() As Integer
        Dim PortsName(15) As String
        PortsName(0) = "COM1"
        PortsName(1) = "COM2"
        PortsName(2) = "COM3"
        PortsName(3) = "COM4"
        PortsName(4) = "COM5"
        PortsName(5) = "COM6"
        PortsName(6) = "COM7"
        PortsName(7) = "COM8"
        PortsName(8) = "COM9"
        PortsName(9) = "COM10"
        PortsName(10) = "COM11"
        PortsName(11) = "COM12"
        PortsName(12) = "COM13"
        PortsName(13) = "COM14"
        PortsName(14) = "COM15"
        PortsName(15) = "COM16"
        Dim i As Integer
        ' Tries COM1 to COM16 in order and keeps the first port that opens and answers the &H49
        ' handshake with 1.
        For i = 0 To UBound(PortsName)
            Dim errflag As Integer = 0
            flag = 0
            delay = 0
            inval = 0
            serial.SerialPort1.PortName = PortsName(i)
            ' With errors resumed, the result of Open is read from Err.Number; every nonzero code,
            ' including the two listed, skips this port.
            On Error Resume Next
            serial.SerialPort1.Open()
            Select Case Err.Number
                Case &H1F40
                    errflag = 1
                Case &H1F45
                    errflag = 1
                Case Is <> 0
                    errflag = 1
            End Select
            If errflag = 0 Then
                comp = &H49
                Command(0) = &H49
                Command(1) = 0
                serial.SerialPort1.Write(Command, 0, 2)
                ' This wait increments the counter without calling DoEvents, unlike the command
                ' methods.
                Do
                    delay = delay + 1
                Loop Until (flag = 1) Or (delay > 100000000)
                ' Any reply other than 1, including a timeout that leaves 0, closes the port and
                ' moves to the next name.
                If inval = 1 Then
                    OpenPort = 1
                    Exit Function
                Else
                    serial.SerialPort1.Close()
                End If
            End If
        Next
        ' Reached only when no port passed; the caller gets 0.
        MsgBox("無法開啟,請檢查硬體線路並重新開啟程式")
        OpenPort = 0
    End Function
    Public Function ClosePort() As Integer
        ' Clearing EventSelect before closing makes a running StartEvent loop exit at its next
        ' check.
        EventSelect = 0

        serial.SerialPort1.Close()
        ClosePort = 1
    End Function
    Public Sub New()
        ' Opening happens on construction; the result of OpenPort is discarded, so a failure shows
        ' only as the message box.
        OpenPort()
    End Sub

    Public Sub StopEvent()
        EventSelect = 0
    End Sub

    Public Sub SetEvent(ByVal WhichEvent As Integer)
        EventSelect = WhichEvent
    End Sub

    Public Sub StartEvent()

        ' Baselines are read once so the first pass raises only on a change. A reading that timed
        ' out (256) raises nothing.
        If EventSelect <> 0 Then
            dipflag(0) = DIPsIn()
            camflag(0) = CamsIn()
            tempflag(0) = TempIn()
            touchsflag(0) = TouchsIn()
            Micsflag(0) = MicsIn()
        End If
        ' Runs until EventSelect becomes 0; since each pass calls DoEvents, a handler calling
        ' StopEvent, SetEvent or ClosePort takes effect on the next check.
        Do While (EventSelect <> 0)
            Application.DoEvents()
            If EventSelect = DipSwitch Then
                dipflag(1) = DIPsIn()
                If dipflag(1) <> &H100 And dipflag(0) <> dipflag(1) Then
                    dipflag(0) = dipflag(1)
                    RaiseEvent DIPsChanged(dipflag(0))
                End If
            ElseIf EventSelect = CamSwitch Then
                camflag(1) = CamsIn()
                ' Cams and touch skip the 256 test because their decoding already turns a timeout
                ' into 0.
                If camflag(0) <> camflag(1) Then
                    camflag(0) = camflag(1)
                    RaiseEvent CamsChanged(camflag(0))
                End If
            ElseIf EventSelect = TempSwitch Then
                tempflag(1) = TempIn()
                If tempflag(1) <> &H100 And tempflag(0) <> tempflag(1) Then
                    tempflag(0) = tempflag(1)
                    RaiseEvent TempChanged(tempflag(0))
                End If
            ElseIf EventSelect = TouchsSwitch Then
                touchsflag(1) = TouchsIn()
                If touchsflag(0) <> touchsflag(1) Then
                    touchsflag(0) = touchsflag(1)
                    RaiseEvent TouchsChanged(touchsflag(0))
                End If
            ElseIf EventSelect = MicsSwitch Then
                Micsflag(1) = MicsIn()
                If Micsflag(1) <> &H100 And Micsflag(0) <> Micsflag(1) Then
                    Micsflag(0) = Micsflag(1)
                    RaiseEvent MicsChanged(Micsflag(0))
                End If
            End If
            ' Raised on every pass whichever sensor was read, even when no change event fired.
            RaiseEvent SensorAsked()
        Loop
    End Sub
End Class
