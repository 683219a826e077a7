Public Class RoCar01

#Region " *** Consts *** "


    Private Const SLPTIME As Integer = 150
    ''' <summary>
    ''' 150 * 0.5 makes this a Double, 75.0. It becomes 75 when assigned to Timer.Interval, so the
    ''' speeds are 75, 150 and 300 ms.
    ''' </summary>
    Private Const ST_FAST As Double = SLPTIME * 0.5
    Private Const ST_MID As Integer = SLPTIME
    Private Const ST_SLOW As Integer = SLPTIME * 2

    ''' <summary>
    ''' A pixel counts as white only when R + G + B is strictly above 600. Pure white sums to 765,
    ''' and a grey of 200, 200, 200 sums to exactly 600, which reads as dark.
    ''' </summary>
    Private Const CamWHITE As Integer = 600
#End Region

#Region " *** Private Members *** "
    Private WithEvents fm1 As Form1
    Private WithEvents fm2 As Form2
    Private iPicHeight As Integer
    Private iPicWidth As Integer
    Private cLastMove As Char = "X"
    Private bS As Boolean = True
    ''' <summary>
    ''' This holds the cam offsets, indexed by fm1.PicCar.Tag (0 to 15), then cam (0 to 2), then
    ''' coordinate. Coordinate 0 is added to Left and coordinate 1 to Top. The Tag must stay within
    ''' 0 to 15 or CamsIn fails.
    ''' </summary>
    Private aiCams(15, 2, 1) As Integer
    ''' <summary>
    ''' Row n holds the four binary digits of n, most significant first. For example, row 6 is "0",
    ''' "1", "1", "0".
    ''' </summary>
    Private caHex(15, 3) As Char
#End Region

#Region " *** Sensors related event *** "
    Public Event DIPsChanged(ByVal byDIPs As Byte)
    Public Event CamsChanged(ByVal byCam As Byte)
    Public Event TempChanged(ByVal byTemp As Byte)
    Public Event TouchsChanged(ByVal byTouch As Byte)
    Public Event MicsChanged(ByVal byMic As Byte)
    Public Event SensorAsked()
#End Region

#Region " *** Public Methods *** "
    '-------------------------------------------------------------------------
    ' Method RoCar01
    '   Description:
    '   This is the public constructor. This method will be called when a
    '   new RoCar01 object has been instantiated using the New keyword.
    '   Parameters:
    '   - None.
    '   Return value:
    '   - None.
    '-------------------------------------------------------------------------
    '                                建構元
    '-------------------------------------------------------------------------
    '   說明:
    '       這是 RoCar01 物件的公用建構函數, 當使用 'New' 方法實體出新的
    'RoCar01 物件時會被呼叫.
    '   參數:
    '   - 無
    '   傳回值:
    '   - 無
    '------------------------------------------------------------------------
    Public Sub New()
        ' For example, with Tag 0 the three cams sit at offsets (188, 112), (188, 124) and (188,
        ' 136) from the car picture's top-left corner.
        aiCams(0, 0, 0) = 188 : aiCams(0, 0, 1) = 112 : aiCams(0, 1, 0) = 188 : aiCams(0, 1, 1) = 124
        aiCams(0, 2, 0) = 188 : aiCams(0, 2, 1) = 136 : aiCams(1, 0, 0) = 178 : aiCams(1, 0, 1) = 90
        aiCams(1, 1, 0) = 182 : aiCams(1, 1, 1) = 102 : aiCams(1, 2, 0) = 188 : aiCams(1, 2, 1) = 112
        aiCams(2, 0, 0) = 160 : aiCams(2, 0, 1) = 72 : aiCams(2, 1, 0) = 170 : aiCams(2, 1, 1) = 80
        aiCams(2, 2, 0) = 178 : aiCams(2, 2, 1) = 90 : aiCams(3, 0, 0) = 136 : aiCams(3, 0, 1) = 62
        aiCams(3, 1, 0) = 150 : aiCams(3, 1, 1) = 68 : aiCams(3, 2, 0) = 160 : aiCams(3, 2, 1) = 72
        aiCams(4, 0, 0) = 112 : aiCams(4, 0, 1) = 62 : aiCams(4, 1, 0) = 124 : aiCams(4, 1, 1) = 62
        aiCams(4, 2, 0) = 136 : aiCams(4, 2, 1) = 62 : aiCams(5, 0, 0) = 90 : aiCams(5, 0, 1) = 72
        aiCams(5, 1, 0) = 100 : aiCams(5, 1, 1) = 68 : aiCams(5, 2, 0) = 112 : aiCams(5, 2, 1) = 62
        aiCams(6, 0, 0) = 72 : aiCams(6, 0, 1) = 90 : aiCams(6, 1, 0) = 80 : aiCams(6, 1, 1) = 80
        aiCams(6, 2, 0) = 88 : aiCams(6, 2, 1) = 70 : aiCams(7, 0, 0) = 62 : aiCams(7, 0, 1) = 112
        aiCams(7, 1, 0) = 64 : aiCams(7, 1, 1) = 102 : aiCams(7, 2, 0) = 72 : aiCams(7, 2, 1) = 90
        aiCams(8, 0, 0) = 62 : aiCams(8, 0, 1) = 138 : aiCams(8, 1, 0) = 62 : aiCams(8, 1, 1) = 124
        aiCams(8, 2, 0) = 62 : aiCams(8, 2, 1) = 112 : aiCams(9, 0, 0) = 72 : aiCams(9, 0, 1) = 162
        aiCams(9, 1, 0) = 68 : aiCams(9, 1, 1) = 150 : aiCams(9, 2, 0) = 62 : aiCams(9, 2, 1) = 138
        aiCams(10, 0, 0) = 90 : aiCams(10, 0, 1) = 178 : aiCams(10, 1, 0) = 80 : aiCams(10, 1, 1) = 170
        aiCams(10, 2, 0) = 72 : aiCams(10, 2, 1) = 162 : aiCams(11, 0, 0) = 112 : aiCams(11, 0, 1) = 188
        aiCams(11, 1, 0) = 100 : aiCams(11, 1, 1) = 182 : aiCams(11, 2, 0) = 90 : aiCams(11, 2, 1) = 178
        aiCams(12, 0, 0) = 136 : aiCams(12, 0, 1) = 188 : aiCams(12, 1, 0) = 124 : aiCams(12, 1, 1) = 188
        aiCams(12, 2, 0) = 112 : aiCams(12, 2, 1) = 188 : aiCams(13, 0, 0) = 160 : aiCams(13, 0, 1) = 180
        aiCams(13, 1, 0) = 150 : aiCams(13, 1, 1) = 184 : aiCams(13, 2, 0) = 138 : aiCams(13, 2, 1) = 188
        aiCams(14, 0, 0) = 178 : aiCams(14, 0, 1) = 160 : aiCams(14, 1, 0) = 170 : aiCams(14, 1, 1) = 170
        aiCams(14, 2, 0) = 160 : aiCams(14, 2, 1) = 180 : aiCams(15, 0, 0) = 188 : aiCams(15, 0, 1) = 136
        aiCams(15, 1, 0) = 182 : aiCams(15, 1, 1) = 150 : aiCams(15, 2, 0) = 178 : aiCams(15, 2, 1) = 160

        caHex(0, 0) = "0"
        caHex(0, 1) = "0"
        caHex(0, 2) = "0"
        caHex(0, 3) = "0"
        caHex(1, 0) = "0"
        caHex(1, 1) = "0"
        caHex(1, 2) = "0"
        caHex(1, 3) = "1"
        caHex(2, 0) = "0"
        caHex(2, 1) = "0"
        caHex(2, 2) = "1"
        caHex(2, 3) = "0"
        caHex(3, 0) = "0"
        caHex(3, 1) = "0"
        caHex(3, 2) = "1"
        caHex(3, 3) = "1"
        caHex(4, 0) = "0"
        caHex(4, 1) = "1"
        caHex(4, 2) = "0"
        caHex(4, 3) = "0"
        caHex(5, 0) = "0"
        caHex(5, 1) = "1"
        caHex(5, 2) = "0"
        caHex(5, 3) = "1"
        caHex(6, 0) = "0"
        caHex(6, 1) = "1"
        caHex(6, 2) = "1"
        caHex(6, 3) = "0"
        caHex(7, 0) = "0"
        caHex(7, 1) = "1"
        caHex(7, 2) = "1"
        caHex(7, 3) = "1"
        caHex(8, 0) = "1"
        caHex(8, 1) = "0"
        caHex(8, 2) = "0"
        caHex(8, 3) = "0"
        caHex(9, 0) = "1"
        caHex(9, 1) = "0"
        caHex(9, 2) = "0"
        caHex(9, 3) = "1"
        caHex(10, 0) = "1"
        caHex(10, 1) = "0"
        caHex(10, 2) = "1"
        caHex(10, 3) = "0"
        caHex(11, 0) = "1"
        caHex(11, 1) = "0"
        caHex(11, 2) = "1"
        caHex(11, 3) = "1"
        caHex(12, 0) = "1"
        caHex(12, 1) = "1"
        caHex(12, 2) = "0"
        caHex(12, 3) = "0"
        caHex(13, 0) = "1"
        caHex(13, 1) = "1"
        caHex(13, 2) = "0"
        caHex(13, 3) = "1"
        caHex(14, 0) = "1"
        caHex(14, 1) = "1"
        caHex(14, 2) = "1"
        caHex(14, 3) = "0"
        caHex(15, 0) = "1"
        caHex(15, 1) = "1"
        caHex(15, 2) = "1"
        caHex(15, 3) = "1"

        ' initial some specific values of Module1
        bySensorEventSet = 0
        ' Sensor events start off, with no sensor selected, before any form can raise one.
        blSensorEventOn = False
        ' routine on startup: open forms
        fm1 = New Form1
        fm1.Show()
        fm2 = New Form2
        fm2.Show()
        ' powerup music
        MusicOut(120, 2)
        MusicOut(170, 3)
        MusicOut(160, 1)
        MusicOut(150, 3)
        MusicOut(160, 1)
        MusicOut(150, 2)
        MusicOut(140, 2)
        MusicOut(0, 4)
        MusicOut(150, 3)
        MusicOut(160, 1)
        MusicOut(130, 5)
        MusicOut(120, 2)
        MusicOut(110, 6)
        ' get w h
        iPicHeight = fm1.PicCar.Size.Height
        iPicWidth = fm1.PicCar.Size.Width
    End Sub
    '-------------------------------------------------------------------------
    ' Method MoveC
    ' Description:
    ' This method makes the RoCar move in a selected direction.
    ' The move timer interval is taken from the speed button's Tag:
    ' - S for slow
    ' - F for fast
    ' - anything else for normal speed
    ' Valid directions are B, F, L, R, b, f, l and r; they start the
    ' move timer. Any other value stops it.
    ' Parameters:
    ' - chDirection: the direction in which you want to move the RoCar.
    ' Return value:
    ' - 1, or 0 when the RoCar has left the field.
    '-------------------------------------------------------------------------
    Public Function MoveC(ByVal chDirection As Char) As Integer
        Static bHomeS As Boolean = True
        Dim blDont As Boolean = False                   ' Dont
        bHomeS = False

        Dim iMaxH As Integer                            ' max Top
        Dim iMaxW As Integer                            ' max Left
        Dim cSpeedIndicator As Object                   ' Speed Type

        iMaxH = fm1.ClientSize.Height
        iMaxW = fm1.ClientSize.Width

        ' set speed ... 
        cSpeedIndicator = fm1.ToolStripSplitButton1.Tag
        ' Tag is an Object compared late-bound. Only "S" or "F" pick the slow or fast interval,
        ' and anything else gives 150 ms.
        Select Case cSpeedIndicator
            Case "S"
                fm1.Timer1.Interval = ST_SLOW
            Case "F"
                fm1.Timer1.Interval = ST_FAST
            Case Else
                fm1.Timer1.Interval = ST_MID
        End Select

        ' cMove is stored on every call, even for values that stop the timer.
        cMove = chDirection
        ' apply the move ...
        Select Case chDirection
            Case "B", "F", "L", "R", "b", "f", "l", "r"
                fm1.Timer1.Enabled = True
            Case Else
                fm1.Timer1.Enabled = False
        End Select

        If blDont = True Then
            If MsgBox("RoCar跑出界了! 要把它放回來嗎?", _
                MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                fm1.PicCar.Top = iMaxH - iPicHeight
                fm1.PicCar.Left = 0
            End If
            bHomeS = True
            bS = bHomeS
            Return 0
        Else
            Return 1
        End If
    End Function
    '-------------------------------------------------------------------------
    ' Method CamsIn
    '   Description:
    '   This method returns a value representing the status of the
    '   cams. The order of the cams and the bit associated with each
    '   one is:
    '   - LeftCam - bit 2
    '   - CenterCam - bit 1
    '   - RightCam - bit 0
    '   A value of 1 in any bit means that the camera is facing a
    '   "white" surface.
    '   Parameters:
    '   - None.
    '   Return value:
    '   - A value from 0 to 7 representing the concatenated status
    '   of the 3 cams.
    '-------------------------------------------------------------------------
    Public Function CamsIn() As Integer
        Dim bmp As Bitmap
        Dim i As Integer, iResult As Integer
        Dim ptColor As Color

        bmp = fm1.BackgroundImage
        iResult = 0
        For i = 0 To 2
            ' Each sample point is the car's Left and Top plus the offset for its Tag and cam. The
            ' point must lie inside the background bitmap, or GetPixel throws
            ' ArgumentOutOfRangeException.
            ptColor = bmp.GetPixel( _
                    fm1.PicCar.Left + aiCams(fm1.PicCar.Tag, i, 0), _
                    fm1.PicCar.Top + aiCams(fm1.PicCar.Tag, i, 1))
            ' CInt widens the red channel before the sum. A Byte-only sum overflows above 255,
            ' while the Integer total stays within 0 to 765.
            If CInt(ptColor.R) + ptColor.G + ptColor.B > CamWHITE Then
                ' 2 ^ (2 - i) is a Double that is stored into the Integer. Cam 0 adds 4, cam 1
                ' adds 2 and cam 2 adds 1, so left and right on white gives 5.
                iResult += 2 ^ (2 - i)
            End If
        Next
        ' SensorAsked is raised on every read, including reads made by fm1_pbCamMove.
        RaiseEvent SensorAsked()
        Return iResult
    End Function
    '-------------------------------------------------------------------------
    ' Method LEDsOut
    '   Description:
    '   This method shows the bits of `byDec` on the LEDs of the panel.
    '   Set 1 uses the first row of LEDs, any other set the second row.
    '   Parameters:
    '   - bySetno: the LED set to use.
    '   - byDec: the value to display, 0 to 255.
    '   Return value:
    '   - 1
    '   Examples:
    '   LEDsOut(1, 0)           ' all leds off
    '   LEDsOut(1, 255)         ' all leds on
    '-------------------------------------------------------------------------
    Public Function LEDsOut(ByVal bySetno As Byte, ByVal byDec As Byte) As Integer
        Dim iLoop1 As Integer, iHex As Integer
        Dim csHex As String, csBin As String

        ' For example, byDec = 165 gives "&HA5". Chars(2) is the high digit "A" and Chars(3) is
        ' the low digit "5".
        csHex = String.Format("&H{0:X2}", byDec)
        csBin = ""

        ' The high digit is added first, so csBin reads most significant bit first. For example,
        ' 165 gives "10100101".
        iHex = Val("&H" & csHex.Chars(2))
        For iLoop1 = 0 To 3
            csBin = csBin & caHex(iHex, iLoop1)
        Next

        iHex = Val("&H" & csHex.Chars(3))
        For iLoop1 = 0 To 3
            csBin = csBin & caHex(iHex, iLoop1)
        Next

        If bySetno = 1 Then
            ' csBin.Chars(7) is bit 0, so Label1 shows bit 0 and Label8 shows bit 7. Image 0 is
            ' off and image 1 is on.
            fm2.Label1.ImageIndex = Val("&H" & csBin.Chars(7))
            fm2.Label2.ImageIndex = Val("&H" & csBin.Chars(6))
            fm2.Label3.ImageIndex = Val("&H" & csBin.Chars(5))
            fm2.Label4.ImageIndex = Val("&H" & csBin.Chars(4))
            fm2.Label5.ImageIndex = Val("&H" & csBin.Chars(3))
            fm2.Label6.ImageIndex = Val("&H" & csBin.Chars(2))
            fm2.Label7.ImageIndex = Val("&H" & csBin.Chars(1))
            fm2.Label8.ImageIndex = Val("&H" & csBin.Chars(0))
        Else
            ' The second row shows an on bit with image 2 instead of 1. csHex is reused here to
            ' hold eight "0" or "2" characters.
            csHex = ""
            For iLoop1 = 0 To 7
                If Val("&H" & csBin.Chars(iLoop1)) <> 0 Then
                    csHex = csHex & "2"
                Else
                    csHex = csHex & "0"
                End If
            Next
            fm2.Label9.ImageIndex = Val("&H" & csHex.Chars(7))
            fm2.Label10.ImageIndex = Val("&H" & csHex.Chars(6))
            fm2.Label11.ImageIndex = Val("&H" & csHex.Chars(5))
            fm2.Label12.ImageIndex = Val("&H" & csHex.Chars(4))
            fm2.Label13.ImageIndex = Val("&H" & csHex.Chars(3))
            fm2.Label14.ImageIndex = Val("&H" & csHex.Chars(2))
            fm2.Label15.ImageIndex = Val("&H" & csHex.Chars(1))
            fm2.Label16.ImageIndex = Val("&H" & csHex.Chars(0))
        End If
        Return 1
    End Function
    '-------------------------------------------------------------------------
    ' Method DIPsIn
    '   Description:
    '   This method will return an 8-bit value representing the current
    '   state of the DIPs. Each bit represents the state of DIP 1 to 8.
    '   The values associated with each bit are defined as
    '   DIP (bit) - Value assigned to the bit.
    '   - DIP 1 (bit 0) - 1
    '   - DIP 2 (bit 1) - 2
    '   - DIP 3 (bit 2) - 4
    '   - DIP 4 (bit 3) - 8
    '   - DIP 5 (bit 4) - 16
    '   - DIP 6 (bit 5) - 32
    '   - DIP 7 (bit 6) - 64
    '   - DIP 8 (bit 7) - 128
    '   Example:
    '   - Return value 1 means that only DIP 1 is on.
    '   - Return value 15 means that DIPs 1, 2, 3, and 4 are on.
    '   - Return value 255 means that all DIPs are on.
    '   - Return value 0 means that all DIPs are off.
    '   Parameters:
    '   - None.
    '   Return value:
    '   - An 8-bit value representing the status of the DIPs.
    '-------------------------------------------------------------------------
    Public Function DIPsIn() As Integer
        Dim byResult As Integer

        byResult = 0
        ' Each Tag is multiplied by its bit weight. With every Tag at 0 or 1 the sum stays within
        ' 0 to 255, and DIP 1 through 4 on gives 15.
        byResult += fm2.Label17.Tag
        byResult += fm2.Label18.Tag * 2
        byResult += fm2.Label19.Tag * 4
        byResult += fm2.Label20.Tag * 8
        byResult += fm2.Label21.Tag * 16
        byResult += fm2.Label22.Tag * 32
        byResult += fm2.Label23.Tag * 64
        byResult += fm2.Label24.Tag * 128
        RaiseEvent SensorAsked()

        Return byResult
    End Function
    '-------------------------------------------------------------------------
    ' Method MotorsOut
    '   Description:
    '   This method will control the wheel equipped with a DC motor.
    '   Values for chWheel include:
    '   - L for left DC motor.
    '   - R for right DC motor.
    '   Values for chDirection include:
    '   - F for forward.
    '   - B for backward.
    '   Any other direction stops the motor.
    '   Parameters:
    '   - chWheel:      L for left, R for right.
    '   - chDirection:  F for forward, B for backward.
    '   Return value:
    '   - 1
    '-------------------------------------------------------------------------
    Public Function MotorsOut(ByVal chWheel As Char, ByVal chDirection As Char) As Integer
        Dim iMDir As Integer

        Select Case chDirection
            Case "F", "f"
                iMDir = 1
            Case "B", "b"
                iMDir = 2
            Case Else
                iMDir = 0
        End Select

        ' Any wheel character other than L or l drives the right motor.
        If chWheel = "L" Or chWheel = "l" Then
            fm2.Label26.ImageIndex = iMDir
        Else
            ' The right motor uses images 3 to 5, offset by 3 from the left motor's 0 to 2.
            fm2.Label27.ImageIndex = iMDir + 3
        End If
        Return 1
    End Function
    '-------------------------------------------------------------------------
    ' Method SSDisplayOut
    '   Description:
    '   This method will be used to display a value from 0 to 16 on one
    '   of the 7-segment LED displays of the panel.
    '   Values outside this range show the last image of the display.
    '   Parameters:
    '   - bySetno: 1 for the first display, any other for the second.
    '   - byDec: the value to be displayed.
    '   Return value:
    '   - 1
    '-------------------------------------------------------------------------
    Public Function SSDisplayOut(ByVal bySetno As Byte, ByVal byDec As Byte) As Integer
        If bySetno = 1 Then
            ' A Byte is never negative, so values 17 to 255 all show image 17.
            If byDec >= 0 And byDec <= 16 Then
                fm2.Label28.ImageIndex = byDec
            Else
                fm2.Label28.ImageIndex = 17
            End If
        Else
            If byDec >= 0 And byDec <= 16 Then
                fm2.Label31.ImageIndex = byDec
            Else
                fm2.Label31.ImageIndex = 17
            End If
        End If
        Return 1
    End Function
    '-------------------------------------------------------------------------
    ' Method MusicOut
    '   Description:
    '   This method will output a tone on the speaker. The parameters
    '   used are tone and duration.
    '   Parameters:
    '   - iTone: a value from 1 to 272 selecting the frequency of the
    '   tone. Other values, such as 0, cause no tone to be played, and
    '   the duration to apply to such silence.
    '   - iDuration: Duration value. The higher the value, the longer is
    '   the duration of the sound.
    '   Return value:
    '   - 1
    '-------------------------------------------------------------------------
    Public Function MusicOut(ByVal iTone As Integer, ByVal iDuration As Integer) As Integer
        Dim iFrequency As Integer

        ' Most bands span five tone numbers per frequency. Some wider bands share one frequency:
        ' 73 to 112 all give 262 Hz and 173 to 212 all give 523 Hz.
        Select Case iTone
            Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                iFrequency = 131
            Case 13, 14, 15, 16, 17
                iFrequency = 139
            Case 18, 19, 20, 21, 22
                iFrequency = 147
            Case 23, 24, 25, 26, 27
                iFrequency = 156
            Case 28, 29, 30, 31, 32, 33, 34, 35, 36, 37
                iFrequency = 165
            Case 38, 39, 40, 41, 42
                iFrequency = 175
            Case 43, 44, 45, 46, 47
                iFrequency = 185
            Case 48, 49, 50, 51, 52
                iFrequency = 196
            Case 53, 54, 55, 56, 57
                iFrequency = 208
            Case 58, 59, 60, 61, 62
                iFrequency = 220
            Case 63, 64, 65, 66, 67
                iFrequency = 233
            Case 68, 69, 70, 71, 72
                iFrequency = 247
            Case 73, 74, 75, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85
                iFrequency = 262
            Case 86, 87, 88, 89, 90, 91, 92, 93, 94, 95, 96, 97, 98
                iFrequency = 262
            Case 99, 100, 101, 102, 103, 104, 105, 106, 107, 108, 109
                iFrequency = 262
            Case 110, 111, 112
                iFrequency = 262
            Case 113, 114, 115, 116, 117
                iFrequency = 277
            Case 118, 119, 120, 121, 122
                iFrequency = 294
            Case 123, 124, 125, 126, 127
                iFrequency = 311
            Case 128, 129, 130, 131, 132
                iFrequency = 330
            Case 133, 134, 135, 136, 137, 138, 139, 140, 141, 142
                iFrequency = 349
            Case 143, 144, 145, 146, 147
                iFrequency = 370
            Case 148, 149, 150, 151, 152
                iFrequency = 392
            Case 153, 154, 155, 156, 157
                iFrequency = 415
            Case 158, 159, 160, 161, 162
                iFrequency = 440
            Case 163, 164, 165, 166, 167
                iFrequency = 466
            Case 168, 169, 170, 171, 172
                iFrequency = 494
            Case 173, 174, 175, 176, 177, 178, 179, 180, 181, 182, 183, 184, 185, 186, 187, 188, 189, 190, 191, 192, 193, _
                194, 195, 196, 197, 198, 199, 200, 201, 202, 203, 204, 205, 206, 207, 208, 209, 210, 211, 212
                iFrequency = 523
            Case 213, 214, 215, 216, 217
                iFrequency = 554
            Case 218, 219, 220, 221, 222
                iFrequency = 587
            Case 223, 224, 225, 226, 227
                iFrequency = 622
            Case 228, 229, 230, 231, 232
                iFrequency = 659
            Case 233, 234, 235, 236, 237, 238, 239, 240, 241, 242
                iFrequency = 698
            Case 243, 244, 245, 246, 247
                iFrequency = 740
            Case 248, 249, 250, 251, 252
                iFrequency = 784
            Case 253, 254, 255, 256, 257
                iFrequency = 831
            Case 258, 259, 260, 261, 262
                iFrequency = 880
            Case 263, 264, 265, 266, 267
                iFrequency = 932
            Case 268, 269, 270, 271, 272
                iFrequency = 988
            Case Else
                iFrequency = 0
        End Select
        ' A tone outside 1 to 272, including 0, gives frequency 0 and becomes a silent wait of the
        ' same length.
        If iFrequency = 0 Then
            Call WaitN(iDuration * 100)
        Else
            ' Console.Beep blocks until the tone ends. Its duration must be positive. For example,
            ' tone 150 with duration 3 plays 392 Hz for 300 ms.
            Console.Beep(iFrequency, iDuration * 100)
        End If
        Return 1
    End Function
    '-------------------------------------------------------------------------
    ' Method WaitN
    '   Description:
    '   This method waits while the second timer of the main form counts
    '   up to iSleepTime, keeping the application responsive.
    '   Parameters:
    '   - iSleepTime: an integer value representing the duration to wait.
    '-------------------------------------------------------------------------
    Public Sub WaitN(ByVal iSleepTime As Integer)
        ' Pending UI events are handled before the counter is reset and Timer2 is restarted.
        Application.DoEvents()
        ' it2 is shared, so a nested WaitN started from a handler run by DoEvents resets the outer
        ' wait's count as well.
        it2 = 0
        fm1.Timer2.Interval = 100
        fm1.Timer2.Enabled = True
        ' This loop only ends when it2 goes above iSleepTime, and it2 is advanced outside this
        ' method. DoEvents lets timer ticks and UI events run meanwhile.
        While it2 <= iSleepTime
            Application.DoEvents()
        End While
        fm1.Timer2.Enabled = False
    End Sub

#End Region

#Region " *** Eventhandler of Forms *** "
    Private Sub fm2_lbDIPsClick() Handles fm2.lbDIPsClick
        Dim bySw As Integer               'DIPs out

        bySw = DIPsIn()                   ' get DIPs out
        ' A sum above 255 only happens when some Tag is above 1, and it is then reported as 0.
        If bySw > 255 Then                ' if out of range
            bySw = 0                      ' set as no
        End If
        RaiseEvent DIPsChanged(bySw)      ' then raise event
    End Sub
    Private Sub fm1_pbCamMove() Handles fm1.pbCamMove
        ' The Static initializer runs only on the first call and reads the cams then. That first
        ' call compares two fresh reads, so it raises no CamsChanged unless they differ, and it
        ' raises SensorAsked twice.
        Static byPre As Object = CamsIn()
        Dim byCur As Integer

        byCur = CamsIn()                      ' get all cams information
        ' byPre is an Object, so this comparison is late-bound against the Integer.
        If byPre <> byCur Then                ' if any of it changes
            byPre = byCur                     ' record current to be 
            ' previous position
            If byCur > 255 Then
                byCur = 0
            End If
            RaiseEvent CamsChanged(byCur)     ' then raise event
        End If
    End Sub
    Private Sub fm2_tbTempScroll(ByVal b As Byte) Handles fm2.tbTempScroll
        RaiseEvent TempChanged(b)            ' if the track changes then 
        '                                   ' raise the event
    End Sub
    Private Sub fm2_rbMicClick(ByVal b As Byte) Handles fm2.rbMicClick
        RaiseEvent MicsChanged(b)            ' if radio button has been
        '                                   ' clicked then raise event
    End Sub
    Private Sub fm2_rbTouchClick(ByVal b As Byte) Handles fm2.rbTouchClick
        RaiseEvent TouchsChanged(b)          ' if radio button has been
        '                                   ' clicked then raise event
    End Sub
#End Region

    Public Function MicsIn() As Integer
        ' get the value from radio buttons
        RaiseEvent SensorAsked()
        ' The buttons are checked in this order and the first checked one wins: RadioButton5 gives
        ' 2, RadioButton6 gives 1 and RadioButton7 gives 4. None checked gives 0.
        If fm2.RadioButton5.Checked = True Then Return 2
        If fm2.RadioButton6.Checked = True Then Return 1
        If fm2.RadioButton7.Checked = True Then Return 4
        Return 0
    End Function
    Public Function TempIn() As Integer
        RaiseEvent SensorAsked()
        ' A track value of 25 returns 250.
        Return fm2.TrackBar1.Value * 10          ' get the track value * 10
    End Function
    Public Function TouchsIn() As Integer
        RaiseEvent SensorAsked()
        ' RadioButton1 gives 1 and RadioButton2 gives 2. None checked gives 0.
        If fm2.RadioButton1.Checked = True Then Return 1
        If fm2.RadioButton2.Checked = True Then Return 2
        Return 0
    End Function
    ''' <summary>
    ''' This only shows a message box and always returns 1.
    ''' </summary>
    Public Function OpenPort() As Integer
        MsgBox("模擬機器人的 OpenPort()被呼叫了!")
        Return 1
    End Function
    Public Function ClosePort() As Integer
        MsgBox("模擬機器人的 ClosePort()被呼叫了!")
        Return 1
    End Function
    Public Sub SetEvent(ByVal bySensor As Byte)
        ' setevent
        If bySensor < 0 Or bySensor > 6 Then
            bySensorEventSet = 0
        Else
            bySensorEventSet = bySensor
        End If

    End Sub
    Public Sub StartEvent()
        ' startevent
        blSensorEventOn = True
    End Sub
    Public Sub StopEvent()
        blSensorEventOn = False
        ' stopevent
    End Sub
End Class
