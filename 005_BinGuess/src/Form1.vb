Public Class Form1
    Dim RC As New telroTix.RoCar01
    Dim count As Byte

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Randomize()           ' 初始化亂數生成器
        count = 0
        ' Sends the zero score out once at load, through the same call each correct match uses.
        RC.SSDisplayOut(2, count)
    End Sub
    '生成亂數
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Rnd returns a value from 0 up to but not including 1, so Int of 256 times it gives 0 to
        ' 255; for example, 0.5 gives 128.
        Label1.Text = CInt(Int(256 * Rnd()))
    End Sub
    '比對 DIP Switch 設定數值
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim tmp As Integer
        tmp = RC.DIPsIn()
        ' Compares as text, so the value read must equal the label's number exactly.
        If tmp.ToString = Label1.Text Then
            ' Only a match raises the score.
            count += 1
            RC.SSDisplayOut(2, count)
            MsgBox("設定正確！")
        Else
            MsgBox("指撥開關的設定代表 " & tmp & vbCrLf & "錯了，請再設定ㄧ次！")
        End If
    End Sub
End Class
