''' <summary>
''' Each button click polls RC.CamsIn, sends RC.MoveC a letter per reading until it reads 7, then
''' shows a message.
''' </summary>
Public Class Form1
    Private WithEvents RC As New telroTix.RoCar01


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim c, d As Integer
        ' Stays 0 only when the first reading is already 7.
        d = 0 '確定
        c = RC.CamsIn()
        Do While c <> 7
            Select Case c
                Case 1
                    RC.MoveC("F"c)
                Case 3
                    RC.MoveC("L"c)
                Case 4
                    RC.MoveC("F"c)
                Case 5
                    RC.MoveC("F"c)
                Case 6
                    RC.MoveC("R"c)
                ' Any reading not listed, such as 0 or 2, sends "B".
                Case Else
                    RC.MoveC("B"c)
            End Select
            RC.WaitN(80)
            ' Sends "X" after WaitN(80) before the next reading.
            RC.MoveC("X"c)
            d = 1
            c = RC.CamsIn()
        Loop
        If c = 7 And d = 0 Then
            MsgBox("請放在軌道上")
            Exit Sub
        End If
        MsgBox("終點到了")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
