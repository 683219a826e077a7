''' <summary>
''' Shows a car picture (PicCar) on a track background that the user can drag with the mouse, turn
''' in 16 steps of 22.5 degrees, and drive on Timer1 ticks according to the shared cMove letter.
''' PicCar.Tag holds the heading index 0 to 15, which selects both the ImageList1 picture and the
''' aCarMove row of direction and leftover motion. Movement adds the heading's unit vector to the
''' leftover each tick and moves the picture one pixel per axis once a leftover reaches 1. Menus
''' choose a speed letter and one of four track bitmaps, and moving PicCar raises pbCamMove while
''' the sensor flags allow it.
''' </summary>
Public Class Form1

    '自己及軌道控制事件
    Public Event pbCamMove()

    ''' <summary>
    ''' Index 4 is 4 * PI/8 = PI/2, so the car starts pointing up: direction (0, 1), and a forward
    ''' tick moves it up the form.
    ''' </summary>
    Const STARTPIC As Integer = 4   'The start a car Image
    ''' <summary>
    ''' One heading step is 22.5 degrees, and 16 steps, index 0 to 15, make a full turn.
    ''' </summary>
    Const PER_PI As Double = Math.PI / 8
    Const PICX As Integer = 0
    Const PICY As Integer = 1
    Const PICXR As Integer = 2
    Const PICYR As Integer = 3
    ''' <summary>
    ''' One row per heading: PICX/PICY hold the unit direction (cos, sin), and PICXR/PICYR hold the
    ''' fractional motion not yet applied as whole pixels.
    ''' </summary>
    Dim aCarMove(15, 3) As Double
    ''' <summary>
    ''' MouseMove compares the cursor with this grab point to keep the same spot of the picture
    ''' under the cursor.
    ''' </summary>
    Dim iMouseX As Integer  '記錄滑鼠按下時是在PictureBox內的那個相對位置
    Dim iMouseY As Integer  '記錄滑鼠按下時是在PictureBox內的那個相對位置

    '起始設定
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PicCar.Image = ImageList1.Images(STARTPIC)  '讀入圖片1
        ' Tag is the heading index that the turn buttons and Timer1 read and wrap within 0 to 15.
        PicCar.Tag = STARTPIC                      '工作為index

        bm0 = New Bitmap(My.Resources.軌道0)
        bm1 = New Bitmap(My.Resources.軌道1)
        bm2 = New Bitmap(My.Resources.軌道2)
        bm3 = New Bitmap(My.Resources.軌道3)

        Timer1.Enabled = False
        For i As Integer = 0 To 15
            ' For i = 8 the direction is set to exactly (-1, 0), so no tiny sine of PI is added
            ' into the Y leftover.
            If i <> 8 Then
                aCarMove(i, PICX) = Math.Cos(i * PER_PI)
                aCarMove(i, PICY) = Math.Sin(i * PER_PI)
            Else
                aCarMove(i, PICX) = -1
                aCarMove(i, PICY) = 0.0
            End If
            ' Leftover motion starts at zero for every heading.
            aCarMove(i, PICXR) = 0
            aCarMove(i, PICYR) = 0
        Next i

    End Sub

    ''' <summary>
    ''' The clicked item stays checked, also when CheckOnClick has just unchecked it, and these
    ''' lines uncheck the others, so only one speed stays checked.
    ''' </summary>
    Private Sub 慢ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 慢ToolStripMenuItem.Click
        慢ToolStripMenuItem.Checked = True
        快ToolStripMenuItem.Checked = False
        中ToolStripMenuItem.Checked = False
        ' The chosen speed is kept as one letter in the split button's Tag: S, M or F.
        ToolStripSplitButton1.Tag = "S"
    End Sub

    Private Sub 中ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 中ToolStripMenuItem.Click
        中ToolStripMenuItem.Checked = True
        快ToolStripMenuItem.Checked = False
        慢ToolStripMenuItem.Checked = False
        ToolStripSplitButton1.Tag = "M"
    End Sub

    Private Sub 快ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 快ToolStripMenuItem.Click
        快ToolStripMenuItem.Checked = True
        中ToolStripMenuItem.Checked = False
        慢ToolStripMenuItem.Checked = False
        ToolStripSplitButton1.Tag = "F"
    End Sub

    '滑鼠按下時，開始記錄xy座標
    Private Sub PicCar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicCar.MouseDown
        iMouseX = e.X   '記錄滑鼠按下時是在PictureBox內的那個相對位置
        iMouseY = e.Y   '記錄滑鼠按下時是在PictureBox內的那個相對位置
    End Sub

    '滑鼠按著移動時，會持續呼叫此副程式
    Private Sub PicCar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicCar.MouseMove

        If e.Button = MouseButtons.Left Then
            ' e.X and e.Y are relative to PicCar, so their distance from the grab point is how far
            ' the cursor has moved. Shifting the box by that distance keeps the grab point under
            ' the cursor.
            PicCar.Top += e.Y - iMouseY '所謂 A += 1，就等於 A = A + 1，依此類推，其他的運算的運用方式類推即可。
            PicCar.Left += e.X - iMouseX
            Refresh()

        End If
    End Sub

    '自走車按下時
    Private Sub PicCar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCar.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    '左轉
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Turning left raises the index, which means a counterclockwise heading, and 15 wraps to
        ' 0. The picture at the same index is then shown.
        If (PicCar.Tag >= 15) Then
            PicCar.Tag = 0
        Else
            PicCar.Tag += 1
        End If
        PicCar.Image = ImageList1.Images.Item(PicCar.Tag)
    End Sub

    '自走車Moving
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Car As Integer
        Car = CInt(PicCar.Tag)
        Dim iXr As Integer = 0
        Dim iYr As Integer = 0

        '判斷旋轉工作
        Select Case cMove
            ' Forward and back are taken in either letter case.
            Case "B", "F", "b", "f"
                'Inertia 慣性?
                If cMove = "b" Or cMove = "B" Then
                    ' Backing up subtracts the heading vector, so the leftover builds up in the
                    ' opposite direction.
                    aCarMove(Car, PICXR) -= aCarMove(Car, PICX)
                    aCarMove(Car, PICYR) -= aCarMove(Car, PICY)
                Else
                    aCarMove(Car, PICXR) += aCarMove(Car, PICX)
                    aCarMove(Car, PICYR) += aCarMove(Car, PICY)
                End If
                '判斷 1/frintion

                iXr = 0
                iYr = 0

                ' A whole pixel is taken out only when the leftover reaches 1, so each axis moves
                ' at most one pixel per tick. For heading 2 (about 0.707, 0.707), the first tick
                ' moves nothing; the second reaches 1.414, moves 1 pixel and keeps 0.414.
                If Math.Abs(aCarMove(Car, PICXR)) >= 1 Then
                    iXr = Math.Sign(aCarMove(Car, PICXR))
                    aCarMove(Car, PICXR) -= iXr
                End If
                If Math.Abs(aCarMove(Car, PICYR)) >= 1 Then
                    iYr = Math.Sign(aCarMove(Car, PICYR))
                    aCarMove(Car, PICYR) -= iYr
                End If

                'Update Car
                PicCar.Left += iXr
                ' Screen Y grows downward while the sine is positive upward, so the Y step is
                ' subtracted.
                PicCar.Top -= iYr

            ' Turning right lowers the index with 0 wrapping to 15. The new heading's leftover is
            ' cleared, so motion from an earlier visit to that heading is not carried over.
            Case "R", "r"  ''Right
                If PicCar.Tag <= 0 Then
                    PicCar.Tag = 15
                Else : PicCar.Tag -= 1
                End If
                'Refacts the Direction
                aCarMove(PicCar.Tag, PICXR) = 0 'Clear inertia
                aCarMove(PicCar.Tag, PICYR) = 0
                PicCar.Image = ImageList1.Images.Item(PicCar.Tag)
            Case "L", "l"  ''左轉
                If PicCar.Tag >= 15 Then
                    PicCar.Tag = 0
                Else : PicCar.Tag += 1
                End If
                'Refacts the Direction
                aCarMove(PicCar.Tag, PICXR) = 0
                aCarMove(PicCar.Tag, PICYR) = 0
                PicCar.Image = ImageList1.Images.Item(PicCar.Tag)
            ' Any other cMove value stops Timer1 on this tick.
            Case Else
                Timer1.Enabled = False


        End Select

    End Sub

    '右轉
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Same wrap as the timer's R case, but leftover motion is not cleared here.
        If PicCar.Tag <= 0 Then
            PicCar.Tag = 15
        Else : PicCar.Tag -= 1
        End If
        PicCar.Image = ImageList1.Images.Item(PicCar.Tag)
    End Sub


    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
    End Sub


    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ToolStripMenuItem2.Checked = True
        ' The four background items act as one choice: the clicked one is checked with its bitmap,
        ' and the other three are unchecked.
        Me.BackgroundImage = bm1
        無ToolStripMenuItem.Checked = False
        ToolStripMenuItem3.Checked = False
        ToolStripMenuItem4.Checked = False
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ToolStripMenuItem4.Checked = True
        Me.BackgroundImage = bm3
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        無ToolStripMenuItem.Checked = False
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ToolStripMenuItem3.Checked = True
        Me.BackgroundImage = bm2
        ToolStripMenuItem2.Checked = False
        無ToolStripMenuItem.Checked = False
        ToolStripMenuItem4.Checked = False
    End Sub

    Private Sub 無ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 無ToolStripMenuItem.Click
        無ToolStripMenuItem.Checked = True
        ' The 無 item selects bm0.
        Me.BackgroundImage = bm0
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        ToolStripMenuItem4.Checked = False
    End Sub

    Private Sub PicCar_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCar.Move
        ' pbCamMove is raised only while blSensorEventOn is set and bySensorEventSet equals 2.
        ' This includes drag moves and timer moves.
        If blSensorEventOn AndAlso bySensorEventSet = 2 Then
            RaiseEvent pbCamMove()
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each tick adds a fixed 100 to the shared it2 counter.
        it2 += 100
    End Sub
End Class
