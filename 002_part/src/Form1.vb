' Plays one of three fixed tunes on a RoCar01 object from the telroTix library, chosen by the
' form's buttons, and switches its movement command in step with the tune. Each button handler
' passes a song constant to Robot_Sing, which builds all three tunes as two-column tables and
' copies the chosen one into the tmp field. Each row is then sent to MusicOut. A running total of
' the second column decides when to alternate between the "F" and "B" movement commands. After the
' last row the method sends "X" and a fixed SSDisplayOut call.
Option Explicit On
Option Strict On

Imports telroTix
Public Class Form1
    ''' <summary>
    ''' Holds the tune table picked by the most recent Robot_Sing call; it keeps that table between
    ''' calls.
    ''' </summary>
    Dim tmp(,) As Integer
    ''' <summary>
    ''' Song selectors that Robot_Sing matches in its Select Case; each button passes exactly one of
    ''' them.
    ''' </summary>
    Private Const TIGER As Integer = 0, STAR As Integer = 1, BEE As Integer = 2
    ''' <summary>
    ''' The single device object that every MusicOut, MoveC and SSDisplayOut call in this form goes
    ''' through.
    ''' </summary>
    Private WithEvents RC As RoCar01 = New RoCar01
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Each of the three buttons maps to one song constant, so adding a tune needs a new constant,
    ''' a new table and a new Case.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Robot_Sing(TIGER)

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Robot_Sing(STAR)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Robot_Sing(BEE)
    End Sub
    ''' <summary>
    ''' Rebuilds all three tables on every call, although only the one matching song is played.
    ''' </summary>
    Public Sub Robot_Sing(ByVal song As Short)
        Dim I As Integer
        Dim TwoTigers(,) As Integer '兩隻老虎
        Dim LittleBee(,) As Integer '小蜜蜂
        Dim StarLight(,) As Integer '小星星
        '兩隻老虎
        TwoTigers = New Integer(31, 1) {}
        ' Column 0 is passed as the first argument of MusicOut, and column 1 as the second; column
        ' 1 is also the weight added to the running total that times the movement switches. New
        ' Integer(31, 1) gives 32 rows, 0 through 31.
        TwoTigers(0, 0) = 110 : TwoTigers(0, 1) = 2
        TwoTigers(1, 0) = 120 : TwoTigers(1, 1) = 2
        TwoTigers(2, 0) = 130 : TwoTigers(2, 1) = 2
        TwoTigers(3, 0) = 110 : TwoTigers(3, 1) = 2
        TwoTigers(4, 0) = 110 : TwoTigers(4, 1) = 2
        TwoTigers(5, 0) = 120 : TwoTigers(5, 1) = 2
        TwoTigers(6, 0) = 130 : TwoTigers(6, 1) = 2
        TwoTigers(7, 0) = 110 : TwoTigers(7, 1) = 2
        TwoTigers(8, 0) = 130 : TwoTigers(8, 1) = 2
        TwoTigers(9, 0) = 140 : TwoTigers(9, 1) = 2
        TwoTigers(10, 0) = 150 : TwoTigers(10, 1) = 4
        TwoTigers(11, 0) = 130 : TwoTigers(11, 1) = 2
        TwoTigers(12, 0) = 140 : TwoTigers(12, 1) = 2
        TwoTigers(13, 0) = 150 : TwoTigers(13, 1) = 4
        TwoTigers(14, 0) = 150 : TwoTigers(14, 1) = 1
        TwoTigers(15, 0) = 160 : TwoTigers(15, 1) = 1
        TwoTigers(16, 0) = 150 : TwoTigers(16, 1) = 1
        TwoTigers(17, 0) = 140 : TwoTigers(17, 1) = 1
        TwoTigers(18, 0) = 130 : TwoTigers(18, 1) = 2
        TwoTigers(19, 0) = 110 : TwoTigers(19, 1) = 2
        TwoTigers(20, 0) = 150 : TwoTigers(20, 1) = 1
        TwoTigers(21, 0) = 160 : TwoTigers(21, 1) = 1
        TwoTigers(22, 0) = 150 : TwoTigers(22, 1) = 1
        TwoTigers(23, 0) = 140 : TwoTigers(23, 1) = 1
        TwoTigers(24, 0) = 130 : TwoTigers(24, 1) = 2
        TwoTigers(25, 0) = 110 : TwoTigers(25, 1) = 2
        TwoTigers(26, 0) = 110 : TwoTigers(26, 1) = 2  '休止符上上
        TwoTigers(27, 0) = 50 : TwoTigers(27, 1) = 2  '休止符下
        TwoTigers(28, 0) = 110 : TwoTigers(28, 1) = 4  '休止符下
        TwoTigers(29, 0) = 110 : TwoTigers(29, 1) = 2  '休止符上上
        TwoTigers(30, 0) = 50 : TwoTigers(30, 1) = 2  '休止符下
        TwoTigers(31, 0) = 110 : TwoTigers(31, 1) = 4  '休止符下
        '小蜜蜂
        LittleBee = New Integer(23, 1) {}

        ' 24 rows, 0 through 23, in the same two-column layout as TwoTigers.
        LittleBee(0, 0) = 150 : LittleBee(0, 1) = 4
        LittleBee(1, 0) = 130 : LittleBee(1, 1) = 2
        LittleBee(2, 0) = 130 : LittleBee(2, 1) = 2
        LittleBee(3, 0) = 140 : LittleBee(3, 1) = 4
        LittleBee(4, 0) = 120 : LittleBee(4, 1) = 2
        LittleBee(5, 0) = 120 : LittleBee(5, 1) = 2
        LittleBee(6, 0) = 110 : LittleBee(6, 1) = 2
        LittleBee(7, 0) = 120 : LittleBee(7, 1) = 2
        LittleBee(8, 0) = 130 : LittleBee(8, 1) = 2
        LittleBee(9, 0) = 140 : LittleBee(9, 1) = 2
        LittleBee(10, 0) = 150 : LittleBee(10, 1) = 2
        LittleBee(11, 0) = 150 : LittleBee(11, 1) = 2
        LittleBee(12, 0) = 150 : LittleBee(12, 1) = 4
        LittleBee(13, 0) = 150 : LittleBee(13, 1) = 4
        LittleBee(14, 0) = 130 : LittleBee(14, 1) = 2
        LittleBee(15, 0) = 130 : LittleBee(15, 1) = 2
        LittleBee(16, 0) = 140 : LittleBee(16, 1) = 4
        LittleBee(17, 0) = 120 : LittleBee(17, 1) = 2
        LittleBee(18, 0) = 120 : LittleBee(18, 1) = 2
        LittleBee(19, 0) = 110 : LittleBee(19, 1) = 4
        LittleBee(20, 0) = 130 : LittleBee(20, 1) = 4
        LittleBee(21, 0) = 150 : LittleBee(21, 1) = 2
        LittleBee(22, 0) = 150 : LittleBee(22, 1) = 2
        LittleBee(23, 0) = 110 : LittleBee(23, 1) = 4
        '小星星
        StarLight = New Integer(41, 1) {}

        ' 42 rows, 0 through 41, in the same layout.
        StarLight(0, 0) = 110 : StarLight(0, 1) = 2
        StarLight(1, 0) = 110 : StarLight(1, 1) = 2
        StarLight(2, 0) = 150 : StarLight(2, 1) = 2
        StarLight(3, 0) = 150 : StarLight(3, 1) = 2
        StarLight(4, 0) = 160 : StarLight(4, 1) = 2
        StarLight(5, 0) = 160 : StarLight(5, 1) = 2
        StarLight(6, 0) = 150 : StarLight(6, 1) = 4
        StarLight(7, 0) = 140 : StarLight(7, 1) = 2
        StarLight(8, 0) = 140 : StarLight(8, 1) = 2
        StarLight(9, 0) = 130 : StarLight(9, 1) = 2
        StarLight(10, 0) = 130 : StarLight(10, 1) = 2
        StarLight(11, 0) = 120 : StarLight(11, 1) = 2
        StarLight(12, 0) = 120 : StarLight(12, 1) = 2
        StarLight(13, 0) = 110 : StarLight(13, 1) = 4
        StarLight(14, 0) = 150 : StarLight(14, 1) = 2
        StarLight(15, 0) = 150 : StarLight(15, 1) = 2
        StarLight(16, 0) = 140 : StarLight(16, 1) = 2
        StarLight(17, 0) = 140 : StarLight(17, 1) = 2
        StarLight(18, 0) = 130 : StarLight(18, 1) = 2
        StarLight(19, 0) = 130 : StarLight(19, 1) = 2
        StarLight(20, 0) = 120 : StarLight(20, 1) = 4
        StarLight(21, 0) = 150 : StarLight(21, 1) = 2
        StarLight(22, 0) = 150 : StarLight(22, 1) = 2
        StarLight(23, 0) = 140 : StarLight(23, 1) = 2
        StarLight(24, 0) = 140 : StarLight(24, 1) = 2
        StarLight(25, 0) = 130 : StarLight(25, 1) = 2
        StarLight(26, 0) = 130 : StarLight(26, 1) = 2
        StarLight(27, 0) = 120 : StarLight(27, 1) = 4
        StarLight(28, 0) = 110 : StarLight(28, 1) = 2
        StarLight(29, 0) = 110 : StarLight(29, 1) = 2
        StarLight(30, 0) = 150 : StarLight(30, 1) = 2
        StarLight(31, 0) = 150 : StarLight(31, 1) = 2
        StarLight(32, 0) = 160 : StarLight(32, 1) = 2
        StarLight(33, 0) = 160 : StarLight(33, 1) = 2
        StarLight(34, 0) = 150 : StarLight(34, 1) = 4
        StarLight(35, 0) = 140 : StarLight(35, 1) = 2
        StarLight(36, 0) = 140 : StarLight(36, 1) = 2
        StarLight(37, 0) = 130 : StarLight(37, 1) = 2
        StarLight(38, 0) = 130 : StarLight(38, 1) = 2
        StarLight(39, 0) = 120 : StarLight(39, 1) = 2
        StarLight(40, 0) = 120 : StarLight(40, 1) = 2
        StarLight(41, 0) = 110 : StarLight(41, 1) = 4

        ' A song value other than the three constants matches no Case, so tmp keeps whatever the
        ' previous call left in it.
        Select Case song
            Case TIGER
                tmp = TwoTigers
            Case STAR
                tmp = StarLight
            Case BEE
                tmp = LittleBee
        End Select
        ' Sends "F" before any output so the starting command agrees with tag = 1; the first
        ' switch inside the loop then sends "B".
        RC.MoveC("F"c)
        Dim tag As Integer = 1
        Dim sum As Integer = 0
        ' UBound with no dimension argument returns the upper bound of the first dimension, which
        ' is the last row index: 31, 41 or 23.
        For I = 0 To UBound(tmp)
            RC.MusicOut(tmp(I, 0), tmp(I, 1))
            sum += tmp(I, 1)
            ' Every time the column-1 total reaches 16, the excess is carried over and the command
            ' flips. For TwoTigers, rows 0 through 7 add 2 each, reaching 16 after row 7, so 0 is
            ' kept and "B" is sent. Rows 8 through 13 add 2+2+4+2+2+4 = 16, so "F" follows row 13.
            ' A 4 landing on a total of 14 would leave 2 carried into the next segment.
            If sum >= 8 * 2 Then
                sum -= 8 * 2
                tag *= -1
                If tag = 1 Then
                    RC.MoveC("F"c)
                Else
                    RC.MoveC("B"c)
                End If
            End If
        Next

        ' Runs once after the last row, whatever state tag was left in.
        RC.MoveC("X"c)
        RC.SSDisplayOut(2, 16)
    End Sub
End Class
