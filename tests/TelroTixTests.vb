''' <summary>
''' telroTix.RoCar01 against the robot stand-in: what the robot received, and what came back.
''' </summary>
Public Class TelroTixTests

    <Fact>
    Public Sub NewKeepsThePortThatAnswersTheHello()
        ' New alone reaches the board: the hello it answers keeps the port open, so DIPsIn reads
        ' 165 with no OpenPort call and no message box.
        Using robot As New Robot("D=165"), boxes As New MessageBoxes
            Dim rc As New telroTix.RoCar01
            Assert.Equal(165, rc.DIPsIn())
            rc.ClosePort()
            Assert.Empty(boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTheRobotOpenPortSaysItCannotOpenAndGivesZero()
        ' With no COM1, the message appears twice over New and the OpenPort call, and OpenPort
        ' returns 0.
        Using boxes As New MessageBoxes
            Dim rc As New telroTix.RoCar01
            Assert.Equal(0, rc.OpenPort())
            Assert.Equal({"無法開啟,請檢查硬體線路並重新開啟程式", "無法開啟,請檢查硬體線路並重新開啟程式"}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub LEDsOutSendsTheSetAndTheInvertedValue()
        Using robot As New Robot()
            Dim rc As New telroTix.RoCar01
            ' The board prints 255 minus the byte it got, so 00000101 for value 5 means 250 went
            ' out; set 7 is shown as set 1.
            Assert.Equal(1, rc.LEDsOut(1, 5))
            rc.LEDsOut(2, 160)
            rc.LEDsOut(7, 255)
            rc.ClosePort()
            Assert.Equal({"LEDs 1: 00000101", "LEDs 2: 10100000", "LEDs 1: 11111111"}, robot.Shown())
        End Using
    End Sub

    <Fact>
    Public Sub MotorsOutAndMoveCSendTheirWheelCodesWhateverTheCase()
        Using robot As New Robot()
            Dim rc As New telroTix.RoCar01
            ' Expected codes: left forward 01, left back 02, right forward 04, right back 08, and
            ' wheel X gives 00. The moves combine them, forward 05 being 01 with 04, and S gives
            ' 00. Lower case is read as upper.
            Assert.Equal(1, rc.MotorsOut("l"c, "F"c))
            rc.MotorsOut("L"c, "b"c)
            rc.MotorsOut("r"c, "f"c)
            rc.MotorsOut("R"c, "B"c)
            rc.MotorsOut("X"c, "F"c)
            Assert.Equal(1, rc.MoveC("f"c))
            rc.MoveC("B"c)
            rc.MoveC("r"c)
            rc.MoveC("L"c)
            rc.MoveC("S"c)
            rc.ClosePort()
            Assert.Equal("01 02 04 08 00 05 0A 09 06 00", String.Join(" ", robot.Shown().Select(Function(shown) shown.Substring(8))))
        End Using
    End Sub

    <Fact>
    Public Sub MusicOutPlaysTheToneForItsDurationThenEndsIt()
        Using robot As New Robot()
            Dim rc As New telroTix.RoCar01
            Dim clock As Stopwatch = Stopwatch.StartNew()
            ' Duration 2 holds the call at least 200 ms; over the two calls the board shows the
            ' tone 0C once and "off" three times.
            Assert.Equal(1, rc.MusicOut(110, 2))
            Assert.InRange(clock.ElapsedMilliseconds, 200, 2000)
            rc.MusicOut(12, 0)
            rc.ClosePort()
            Assert.Equal({"tone: 0C", "tone: off", "tone: off", "tone: off"}, robot.Shown())
        End Using
    End Sub

    <Fact>
    Public Sub SSDisplayOutShowsTheValueOnEitherDisplay()
        Using robot As New Robot()
            Dim rc As New telroTix.RoCar01
            Assert.Equal(1, rc.SSDisplayOut(1, 7))
            rc.SSDisplayOut(2, 16)
            rc.ClosePort()
            Assert.Equal({"display 1: 7", "display 2: 16"}, robot.Shown())
        End Using
    End Sub

    <Fact>
    Public Sub WaitNSleepsTheGivenMilliseconds()
        Using robot As New Robot()
            Dim rc As New telroTix.RoCar01
            Dim clock As Stopwatch = Stopwatch.StartNew()
            ' WaitN returns 0 here, and the call lasts at least the 300 ms asked.
            Assert.Equal(0, rc.WaitN(300))
            Assert.InRange(clock.ElapsedMilliseconds, 300, 2000)
            rc.ClosePort()
        End Using
    End Sub

    <Fact>
    Public Sub CamsInSwapsTheOuterCams()
        Using robot As New Robot("B=1,3,7,2")
            Dim rc As New telroTix.RoCar01
            ' The board's 1 comes back as 4 and 3 as 6: bits 0 and 2 trade places, while 7 and 2,
            ' alike in those bits, stay unchanged.
            Assert.Equal({4, 6, 7, 2}, {rc.CamsIn(), rc.CamsIn(), rc.CamsIn(), rc.CamsIn()})
            rc.ClosePort()
        End Using
    End Sub

    <Fact>
    Public Sub CamsInGivesZeroAfterATimeout()
        Using robot As New Robot("B=7")
            Dim rc As New telroTix.RoCar01
            ' Pause stops the board process, so CamsIn gets no reply; the Timeout timer ends the
            ' wait, and the timed-out read gives 0 rather than 7.
            robot.Pause()
            Using timing As Timer = Timeout(rc)
                timing.Start()
                Assert.Equal(0, rc.CamsIn())
            End Using
            rc.ClosePort()
        End Using
    End Sub

    <Fact>
    Public Sub TouchsInReadsBits3And4()
        Using robot As New Robot("B=8,31")
            Dim rc As New telroTix.RoCar01
            ' 8 has only bit 3 set and gives 1; 31 has bits 0 to 4 set and gives 3, with the other
            ' bits dropped.
            Assert.Equal({1, 3}, {rc.TouchsIn(), rc.TouchsIn()})
            rc.ClosePort()
        End Using
    End Sub

    <Fact>
    Public Sub MicsInGivesTheMicrophones()
        Using robot As New Robot("P=4")
            Dim rc As New telroTix.RoCar01
            Assert.Equal(4, rc.MicsIn())
            rc.ClosePort()
        End Using
    End Sub

    <Fact>
    Public Sub TempInReadsZeroAsOne()
        Using robot As New Robot("T=0,25")
            Dim rc As New telroTix.RoCar01
            ' A board reading of 0 comes back as 1, while 25 passes unchanged.
            Assert.Equal({1, 25}, {rc.TempIn(), rc.TempIn()})
            rc.ClosePort()
        End Using
    End Sub

    <Fact>
    Public Sub ClosePortClosesTheLine()
        Using robot As New Robot()
            Dim rc As New telroTix.RoCar01
            Assert.Equal(1, rc.ClosePort())
            ' After ClosePort, a query throws InvalidOperationException rather than returning a
            ' reading.
            Assert.Throws(Of InvalidOperationException)(Function() rc.DIPsIn())
        End Using
    End Sub

    ''' <summary>
    ''' Each row changes its reading once and expects just that one event, with the converted value:
    ''' cams 3 as 6, temperature 0 as 1, and touch 24 (bits 3 and 4) as 3.
    ''' </summary>
    <Theory>
    <InlineData(1, "D=3,3,9", "DIPsChanged 9")>
    <InlineData(2, "B=1,1,1,3", "CamsChanged 6")>
    <InlineData(3, "T=20,20,0", "TempChanged 1")>
    <InlineData(4, "B=0,0,0,24", "TouchsChanged 3")>
    <InlineData(5, "P=0,2", "MicsChanged 2")>
    Public Sub StartEventRaisesTheChosenSensorsEventWhenItsReadingChanges(ByVal sensor As Integer, ByVal readings As String, ByVal expected As String)
        Using robot As New Robot(readings)
            Dim rc As New telroTix.RoCar01
            Dim raised As New List(Of String), passes As Integer = 0
            AddHandler rc.DIPsChanged, Sub(b) raised.Add("DIPsChanged " & b)
            AddHandler rc.CamsChanged, Sub(b) raised.Add("CamsChanged " & b)
            AddHandler rc.TempChanged, Sub(b) raised.Add("TempChanged " & b)
            AddHandler rc.TouchsChanged, Sub(b) raised.Add("TouchsChanged " & b)
            AddHandler rc.MicsChanged, Sub(b) raised.Add("MicsChanged " & b)
            ' SensorAsked fires once per pass, and stopping on the fourth ends StartEvent's loop,
            ' so StartEvent returns and the asserts run.
            AddHandler rc.SensorAsked, Sub()
                                           passes += 1
                                           If passes = 4 Then rc.StopEvent()
                                       End Sub
            rc.SetEvent(sensor)
            rc.StartEvent()
            Assert.Equal({expected}, raised)
            Assert.Equal(4, passes)
            rc.ClosePort()
        End Using
    End Sub

    <Theory>
    <InlineData(1, "D=3")>
    <InlineData(3, "T=20")>
    <InlineData(5, "P=2")>
    Public Sub StartEventGoesOnPastAReadingThatTimedOut(ByVal sensor As Integer, ByVal readings As String)
        Using robot As New Robot(readings)
            Dim rc As New telroTix.RoCar01
            Dim raised As Integer = 0, passes As Integer = 0
            AddHandler rc.DIPsChanged, Sub(b) raised += 1
            AddHandler rc.TempChanged, Sub(b) raised += 1
            AddHandler rc.MicsChanged, Sub(b) raised += 1
            Using timing As Timer = Timeout(rc)
                AddHandler rc.SensorAsked, Sub()
                                               passes += 1
                                               If passes = 1 Then
                                                   ' After the first pass the board is paused and the
                                                   ' timer started, so later reads time out; no change
                                                   ' event may come of them, and the loop must still
                                                   ' reach its third pass.
                                                   robot.Pause()
                                                   timing.Start()
                                               End If
                                               If passes = 3 Then rc.StopEvent()
                                           End Sub
                rc.SetEvent(sensor)
                rc.StartEvent()
            End Using
            Assert.Equal(0, raised)
            Assert.Equal(3, passes)
            rc.ClosePort()
        End Using
    End Sub
End Class
