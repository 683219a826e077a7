''' <summary>
''' The three programs, each through its own Form1, with the robot stand-in.
''' </summary>
Public Class ProgramTests

    ''' <summary>
    ''' Each row clicks one of the part's buttons and expects the whole run in short form: F, B and
    ''' X for the moves, the tone codes, and 16 once display 2 shows it.
    ''' </summary>
    <Theory>
    <InlineData("Button1", "F 0C 0E 10 0C 0C 0E 10 0C B 10 11 13 10 11 13 F 13 15 13 11 10 0C 13 15 13 11 10 0C B 0C 07 0C 0C 07 0C F X 16")>
    <InlineData("Button2", "F 0C 0C 13 13 15 15 13 B 11 11 10 10 0E 0E 0C F 13 13 11 11 10 10 0E B 13 13 11 11 10 10 0E F 0C 0C 13 13 15 15 13 B 11 11 10 10 0E 0E 0C F X 16")>
    <InlineData("Button3", "F 13 10 10 11 0E 0E B 0C 0E 10 11 13 13 13 F 13 10 10 11 0E 0E B 0C 10 13 13 0C F X 16")>
    Public Sub PartSingsWhileMovingForwardAndBackThenStopsAndShows16(ByVal button As String, ByVal expected As String)
        Using robot As New Robot()
            Dim form As New 邊走路邊唱歌.Form1
            form.Show()
            DirectCast(form.Controls(button), Button).PerformClick()
            form.Close()
            ' In short: F, B and X for the moves, the tone codes, and the value on display 2.
            Dim inShort As New Dictionary(Of String, String) From {{"motors: 05", "F"}, {"motors: 0A", "B"}, {"motors: 00", "X"}, {"display 2: 16", "16"}}
            ' Dropping "tone: off" keeps only the sung tones, and "tone: 0C".Substring(6) gives
            ' "0C", since "tone: " is six characters long.
            Dim sung = From shown In robot.Shown() Where shown <> "tone: off"
                       Select If(inShort.ContainsKey(shown), inShort(shown), shown.Substring(6))
            Assert.Equal(expected, String.Join(" ", sung))
        End Using
    End Sub

    ''' <summary>
    ''' A first reading of 7 gives no moves and the message asking for the track; otherwise each
    ''' move code is followed by the stop code 00, until 7 ends the run with the arrival message.
    ''' </summary>
    <Theory>
    <InlineData("B=4,1,5,6,3,2,7", "05 00 05 00 05 00 06 00 09 00 0A 00", "終點到了")>
    <InlineData("B=7", "", "請放在軌道上")>
    Public Sub Ex16CamMoveFollowsTheCamsUntilAllSeeWhite(ByVal readings As String, ByVal moves As String, ByVal message As String)
        Using robot As New Robot(readings), boxes As New MessageBoxes
            Dim form As New Ex16.Form1
            form.Show()
            DirectCast(form.Controls("Button1"), Button).PerformClick()
            form.Close()
            Assert.Equal({message}, boxes.Texts)
            ' Substring(8) drops the eight characters of "motors: ", leaving each motor code.
            Assert.Equal(moves, String.Join(" ", robot.Shown().Select(Function(shown) shown.Substring(8))))
        End Using
    End Sub

    <Fact>
    Public Sub BinGuessCountsTheRightGuessesOfTheDIPSwitches()
        ' Rnd(-1) followed by Randomize(7) restarts the generator on a fixed sequence, so
        ' repeating the pair before Button1 makes the form draw this same number.
        Rnd(-1)
        Randomize(7)
        Dim number As Integer = CInt(Int(256 * Rnd()))
        ' Mod 256 keeps the wrong reading a byte that still differs from number: 255 gives 0.
        Dim other As Integer = (number + 1) Mod 256
        Using robot As New Robot("D=" & number & "," & other), boxes As New MessageBoxes
            Dim form As New BinGuess.Form1
            form.Show()
            Rnd(-1)
            Randomize(7)
            DirectCast(form.Controls("Button1"), Button).PerformClick()
            Assert.Equal(number.ToString(), form.Controls("Label1").Text)
            DirectCast(form.Controls("Button2"), Button).PerformClick()
            DirectCast(form.Controls("Button2"), Button).PerformClick()
            form.Close()
            ' The board gives number to the first guess and other to the second, so there is one
            ' right guess and one wrong one, and display 2 goes from 0 to 1 only.
            Assert.Equal({"設定正確！", "指撥開關的設定代表 " & other & vbCrLf & "錯了，請再設定ㄧ次！"}, boxes.Texts)
            Assert.Equal({"display 2: 0", "display 2: 1"}, robot.Shown())
        End Using
    End Sub
End Class
