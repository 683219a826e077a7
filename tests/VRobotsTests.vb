''' <summary>
''' vRobots.RoCar01 with the field and the panel that it opens, found among the open forms.
''' </summary>
Public Class VRobotsTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit makes a new instance for each test, so a new RoCar01 opens its own field and panel,
    ''' and Last picks those newest of the open forms.
    ''' </summary>
    Private ReadOnly rc As New vRobots.RoCar01
    Private ReadOnly field As vRobots.Form1 = Application.OpenForms.OfType(Of vRobots.Form1)().Last()
    Private ReadOnly panel As vRobots.Form2 = Application.OpenForms.OfType(Of vRobots.Form2)().Last()
    ' Where the car starts: Mono's fonts scale the field, and the designed (0, 352) with it.
    Private ReadOnly start As Point = field.PicCar.Location

    Public Sub Dispose() Implements IDisposable.Dispose
        field.Close()
        panel.Close()
    End Sub

    ' The move timer's ticks, one by one rather than by the clock.
    Private Sub Tick(ByVal times As Integer)
        ' Disabling Timer1 first keeps the clock from adding ticks, so the car moves exactly the
        ' given number of steps.
        field.Timer1.Enabled = False
        For i As Integer = 1 To times
            Raise(field.Timer1, "OnTick", EventArgs.Empty)
        Next
    End Sub

    Private Function Images(ByVal ParamArray labels() As Integer) As Integer()
        ' Gives the image index of each panel label LabelN, which is how the LEDs, switches,
        ' wheels and displays show their state.
        Return labels.Select(Function(n) DirectCast(panel.Controls("Label" & n), Label).ImageIndex).ToArray()
    End Function

    <Fact>
    Public Sub NewOpensTheFieldAndThePanelWithTheCarAtItsStartHeadingUp()
        Assert.True(field.Visible AndAlso panel.Visible)
        Assert.Equal(0, start.X)
        ' Heading 4 is up; the car's picture is 250 by 250 and the field 802 by 601, the size of
        ' the tracks built below.
        Assert.Equal(4, field.PicCar.Tag)
        Assert.Equal(New Size(250, 250), field.PicCar.Image.Size)
        Assert.Equal(New Size(802, 601), field.BackgroundImage.Size)
    End Sub

    <Fact>
    Public Sub MoveCMovesTheCarAlongItsHeadingOrTurnsItOnEachTickAndElseStops()
        ' Heading up, each tick moves one pixel: two ticks take Top to start.Y - 2, and one tick
        ' back returns it to start.Y - 1.
        Assert.Equal(1, rc.MoveC("F"c))
        Assert.True(field.Timer1.Enabled)
        Tick(2)
        Assert.Equal(start.Y - 2, field.PicCar.Top)
        rc.MoveC("b"c)
        Tick(1)
        Assert.Equal(start.Y - 1, field.PicCar.Top)
        ' Headings run 0 to 15 and wrap: a left turn takes 15 to 0, and a right turn takes 0 back
        ' to 15.
        field.PicCar.Tag = 15
        rc.MoveC("l"c)
        Tick(1)
        Assert.Equal(0, field.PicCar.Tag)
        rc.MoveC("R"c)
        Tick(1)
        Assert.Equal(15, field.PicCar.Tag)
        rc.MoveC("X"c)
        Assert.False(field.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub AStepAlongADiagonalCarriesItsFractionToTheNextTick()
        ' On heading 2, a tick moves less than a pixel on each axis, so the first tick leaves the
        ' car at start and the second carries it to (1, -1).
        field.PicCar.Tag = 2
        rc.MoveC("F"c)
        Tick(1)
        Assert.Equal(start, field.PicCar.Location)
        Tick(1)
        Assert.Equal(start + New Size(1, -1), field.PicCar.Location)
    End Sub

    <Fact>
    Public Sub TheSpeedMenuSetsThePaceOfTheMovesAndChecksOnlyItsChoice()
        Dim speeds = {field.慢ToolStripMenuItem, field.快ToolStripMenuItem, field.中ToolStripMenuItem}
        Dim paces As New List(Of Integer)
        For Each speed In speeds
            speed.PerformClick()
            ' The interval is read after a move starts: slow gives 300 ms, fast 75 and middle 150.
            rc.MoveC("F"c)
            paces.Add(field.Timer1.Interval)
            Assert.Equal({speed}, speeds.Where(Function(item) item.Checked))
        Next
        rc.MoveC("X"c)
        Assert.Equal({300, 75, 150}, paces)
    End Sub

    <Fact>
    Public Sub TheTrackMenuShowsTheChosenTrackAndChecksOnlyIt()
        ' The numbered items show the shared bitmaps bm1 to bm3 and 無 shows bm0, the very same
        ' objects.
        Dim tracks = {field.ToolStripMenuItem2, field.ToolStripMenuItem3, field.ToolStripMenuItem4, field.無ToolStripMenuItem}
        Dim pictures = {vRobots.bm1, vRobots.bm2, vRobots.bm3, vRobots.bm0}
        For i As Integer = 0 To 3
            tracks(i).PerformClick()
            Assert.Same(pictures(i), field.BackgroundImage)
            Assert.Equal({tracks(i)}, tracks.Where(Function(item) item.Checked))
        Next
    End Sub

    <Fact>
    Public Sub TheTurnButtonsTurnTheCarsPictureASixteenthAndWrap()
        ' A turn from 15 wraps to 0 and swaps in another picture; two turns the other way from 0
        ' reach 14.
        field.PicCar.Tag = 15
        Dim before As Image = field.PicCar.Image
        field.ToolStripButton1.PerformClick()
        Assert.Equal(0, field.PicCar.Tag)
        Assert.NotSame(before, field.PicCar.Image)
        field.ToolStripButton2.PerformClick()
        field.ToolStripButton2.PerformClick()
        Assert.Equal(14, field.PicCar.Tag)
    End Sub

    <Fact>
    Public Sub DraggingTheCarMovesIt()
        ' Pressing at (10, 10) and moving to (30, 25) with the left button shifts the car by (20,
        ' 15); a move with no button held leaves it there.
        Raise(field.PicCar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(field.PicCar, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 25, 0))
        Assert.Equal(start + New Size(20, 15), field.PicCar.Location)
        Raise(field.PicCar, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 60, 60, 0))
        Assert.Equal(start + New Size(20, 15), field.PicCar.Location)
    End Sub

    <Fact>
    Public Sub CamsInSeesWhiteOnlyAboveASumOf600()
        ' Heading up, the car has its cams 112, 124 and 136 pixels right of it and 62 down.
        Dim track As New Bitmap(802, 601)
        ' A cam sees white only when R+G+B is above 600: 765 and 601 count, but 3 × 200 = 600 does
        ' not, so the outer cams give 1 and 4, 5 in all.
        track.SetPixel(start.X + 112, start.Y + 62, Color.White)
        track.SetPixel(start.X + 124, start.Y + 62, Color.FromArgb(200, 200, 200))
        track.SetPixel(start.X + 136, start.Y + 62, Color.FromArgb(201, 200, 200))
        field.BackgroundImage = track
        Assert.Equal(5, rc.CamsIn())
    End Sub

    <Fact>
    Public Sub CamsChangedIsRaisedWhenAMoveOfTheCarChangesTheCams()
        ' White under the cams only one pixel up from the start.
        Dim track As New Bitmap(802, 601)
        ' Top + 1 puts the cams on black at y+63, so there is no change from 0; Top - 1 puts them
        ' on this row, raising 7; Left + 1 keeps x 113 to 137 inside 100 to 150, so nothing
        ' changes; the reset comes after StopEvent.
        For x As Integer = 100 To 150
            track.SetPixel(start.X + x, start.Y + 61, Color.White)
        Next
        field.BackgroundImage = track
        Dim raised As New List(Of Byte)
        AddHandler rc.CamsChanged, Sub(b) raised.Add(b)
        rc.SetEvent(2)
        rc.StartEvent()
        field.PicCar.Top = start.Y + 1
        field.PicCar.Top = start.Y - 1
        field.PicCar.Left = start.X + 1
        rc.StopEvent()
        field.PicCar.Top = start.Y
        Assert.Equal({CByte(7)}, raised)
    End Sub

    <Fact>
    Public Sub WaitNWaitsWhileTheCarKeepsMoving()
        rc.MoveC("F"c)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        ' The car keeps moving under its timer while WaitN waits, so after 500 ms Top is 1 to 10
        ' pixels above the start.
        rc.WaitN(500)
        Assert.InRange(clock.ElapsedMilliseconds, 500, 2000)
        Assert.InRange(field.PicCar.Top, start.Y - 10, start.Y - 1)
        rc.MoveC("X"c)
    End Sub

    <Fact>
    Public Sub MusicOutRestsForTheDurationOfANoteOutsideItsTones()
        Assert.Equal(1, rc.MusicOut(150, 3))
        Dim clock As Stopwatch = Stopwatch.StartNew()
        ' Tone 0 still holds the call for the duration 3, at least 300 ms.
        Assert.Equal(1, rc.MusicOut(0, 3))
        Assert.InRange(clock.ElapsedMilliseconds, 300, 2000)
    End Sub

    <Fact>
    Public Sub OpenPortAndClosePortSayTheyWereCalled()
        Using boxes As New MessageBoxes
            Assert.Equal(1, rc.OpenPort())
            Assert.Equal(1, rc.ClosePort())
            Assert.Equal({"模擬機器人的 OpenPort()被呼叫了!", "模擬機器人的 ClosePort()被呼叫了!"}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub LEDsOutLightsTheBitsOfEitherSet()
        ' 165 is 10100101: lit LEDs show image 1 in set 1 (labels 1 to 8) and image 2 in set 2
        ' (labels 9 to 16), and unlit ones show 0.
        Assert.Equal(1, rc.LEDsOut(1, 165))
        rc.LEDsOut(2, 165)
        Assert.Equal({1, 0, 1, 0, 0, 1, 0, 1, 2, 0, 2, 0, 0, 2, 0, 2}, Images(Enumerable.Range(1, 16).ToArray()))
    End Sub

    <Fact>
    Public Sub DIPsInWeighsEachSwitchByItsBit()
        ' Label 17+k weighs 2^(7-k), so labels 17, 19, 22 and 24 give 128+32+4+1 = 165; flipping
        ' all eight then gives 255-165 = 90.
        For Each n As Integer In {17, 19, 22, 24}
            Raise(panel.Controls("Label" & n), "OnClick", EventArgs.Empty)
        Next
        Assert.Equal(165, rc.DIPsIn())
        Assert.Equal({1, 0}, Images(17, 18))
        For n As Integer = 17 To 24
            Raise(panel.Controls("Label" & n), "OnClick", EventArgs.Empty)
        Next
        Assert.Equal(90, rc.DIPsIn())
        Assert.Equal({0, 1}, Images(17, 18))
    End Sub

    <Fact>
    Public Sub MotorsOutShowsEachWheelsDirection()
        Assert.Equal(1, rc.MotorsOut("L"c, "F"c))
        ' On labels 26 and 27, left forward shows image 1 and right back image 5; left back then
        ' gives 2, and a stopped wheel gives 3.
        rc.MotorsOut("r"c, "b"c)
        Assert.Equal({1, 5}, Images(26, 27))
        ' Any wheel but L is the right one, and any other direction stops it.
        rc.MotorsOut("l"c, "B"c)
        rc.MotorsOut("X"c, "S"c)
        Assert.Equal({2, 3}, Images(26, 27))
    End Sub

    <Fact>
    Public Sub SSDisplayOutShowsUpTo16AndImage17Above()
        ' Labels 28 and 31 show displays 1 and 2; 16 shows image 16, 17 and 255 both show 17, and
        ' set 5 lands on display 2.
        Assert.Equal(1, rc.SSDisplayOut(1, 16))
        rc.SSDisplayOut(2, 3)
        Assert.Equal({16, 3}, Images(28, 31))
        rc.SSDisplayOut(1, 17)
        rc.SSDisplayOut(5, 255)
        Assert.Equal({17, 17}, Images(28, 31))
    End Sub

    <Fact>
    Public Sub TempInGivesTenTimesTheTemperatureTrack()
        panel.TrackBar1.Value = 25
        Assert.Equal(250, rc.TempIn())
    End Sub

    <Fact>
    Public Sub TouchsInAndMicsInReadTheirButtonsEachInItsOwnGroup()
        ' Both read 0 before any click; a click in one group leaves the other group's reading as
        ' it was.
        Assert.Equal({0, 0}, {rc.TouchsIn(), rc.MicsIn()})
        panel.RadioButton2.PerformClick()
        panel.RadioButton5.PerformClick()
        Assert.Equal({2, 2}, {rc.TouchsIn(), rc.MicsIn()})
        panel.RadioButton1.PerformClick()
        panel.RadioButton6.PerformClick()
        Assert.Equal({1, 1}, {rc.TouchsIn(), rc.MicsIn()})
        panel.RadioButton7.PerformClick()
        Assert.Equal({1, 4}, {rc.TouchsIn(), rc.MicsIn()})
    End Sub

    <Fact>
    Public Sub ThePanelRaisesOnlyTheChosenSensorsEventsAndNoneAfterStopEvent()
        Dim raised As New List(Of String)
        AddHandler rc.DIPsChanged, Sub(b) raised.Add("DIPsChanged " & b)
        AddHandler rc.TempChanged, Sub(b) raised.Add("TempChanged " & b)
        AddHandler rc.TouchsChanged, Sub(b) raised.Add("TouchsChanged " & b)
        AddHandler rc.MicsChanged, Sub(b) raised.Add("MicsChanged " & b)
        AddHandler rc.SensorAsked, Sub() raised.Add("SensorAsked")
        ' StartEvent raises SensorAsked once; the touch click under set 1 raises nothing, each
        ' SetEvent changes which input is reported, the track gives 12 × 10 = 120, and after
        ' StopEvent no clicks are reported.
        rc.SetEvent(1)
        rc.StartEvent()
        Raise(panel.Label17, "OnClick", EventArgs.Empty)
        panel.RadioButton1.PerformClick()
        rc.SetEvent(3)
        panel.TrackBar1.Value = 12
        Raise(panel.TrackBar1, "OnScroll", EventArgs.Empty)
        rc.SetEvent(4)
        panel.RadioButton2.PerformClick()
        rc.SetEvent(5)
        panel.RadioButton7.PerformClick()
        rc.StopEvent()
        panel.RadioButton5.PerformClick()
        Raise(panel.Label18, "OnClick", EventArgs.Empty)
        Assert.Equal({"SensorAsked", "DIPsChanged 1", "TempChanged 120", "TouchsChanged 2", "MicsChanged 4"}, raised)
    End Sub
End Class
