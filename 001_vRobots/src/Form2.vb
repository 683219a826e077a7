Public Class Form2

    '面板事件: each is raised only while events are on and the chosen sensor is its own
    '(1 DIP switches, 3 temperature, 4 touch, 5 microphone).
    Public Event lbDIPsClick()
    Public Event tbTempScroll(ByVal b As Byte)
    Public Event rbMicClick(ByVal b As Byte)
    Public Event rbTouchClick(ByVal b As Byte)

    '指撥開關: a click flips the switch's Tag and picture between 0 (off) and 1 (on)
    Private Sub lbDIPs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click, Label18.Click, Label19.Click, Label20.Click, Label21.Click, Label22.Click, Label23.Click, Label24.Click
        sender.Tag = 1 - sender.Tag
        sender.ImageIndex = sender.Tag
        If blSensorEventOn AndAlso bySensorEventSet = 1 Then
            RaiseEvent lbDIPsClick()
        End If
    End Sub

    '溫度: the reading TempIn gives, ten times the track value
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        If blSensorEventOn AndAlso bySensorEventSet = 3 Then
            RaiseEvent tbTempScroll(TrackBar1.Value * 10)
        End If
    End Sub

    '觸碰: Tag holds the button's value, 1 or 2
    Private Sub rbTouch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click, RadioButton2.Click
        If blSensorEventOn AndAlso bySensorEventSet = 4 Then
            RaiseEvent rbTouchClick(sender.Tag)
        End If
    End Sub

    '麥克風: Tag holds the value MicsIn reads for the button, 2, 1 or 4
    Private Sub rbMic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click, RadioButton6.Click, RadioButton7.Click
        If blSensorEventOn AndAlso bySensorEventSet = 5 Then
            RaiseEvent rbMicClick(sender.Tag)
        End If
    End Sub
End Class
