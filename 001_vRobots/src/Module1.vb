''' <summary>
''' State that RoCar01 and its two forms share.
''' </summary>
Module Module1
    Public bm0, bm1, bm2, bm3 As Bitmap     ' the four tracks
    Public cMove As Char                    ' the move in progress
    Public blSensorEventOn As Boolean       ' sensor events on
    Public bySensorEventSet As Byte         ' the sensor that raises events, 0 to 6
    Public it2 As Integer                   ' WaitN's count, in ms
End Module
