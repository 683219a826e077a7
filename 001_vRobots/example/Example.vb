' A user's program that drives the simulated robot: vRobots.RoCar01 opens the field and the
' panel; the panel shows values, the car moves forward for five seconds and stops, and the
' sensors' readings are printed. A DIP switch clicked on the panel meanwhile prints its change.
Module Example
    Private WithEvents rc As vRobots.RoCar01

    Sub Main()
        rc = New vRobots.RoCar01
        rc.LEDsOut(1, 165)
        rc.LEDsOut(2, 90)
        rc.MotorsOut("L"c, "F"c)
        rc.MotorsOut("R"c, "F"c)
        rc.SSDisplayOut(1, 7)
        rc.SSDisplayOut(2, 16)
        rc.SetEvent(1)
        rc.StartEvent()
        rc.MoveC("F"c)
        rc.WaitN(5000)
        rc.MoveC("X"c)
        rc.StopEvent()
        Console.WriteLine("CamsIn: " & rc.CamsIn())
        Console.WriteLine("DIPsIn: " & rc.DIPsIn())
        Console.WriteLine("TempIn: " & rc.TempIn())
        Console.WriteLine("TouchsIn: " & rc.TouchsIn())
        Console.WriteLine("MicsIn: " & rc.MicsIn())
    End Sub

    Private Sub rc_DIPsChanged(ByVal byDIPs As Byte) Handles rc.DIPsChanged
        Console.WriteLine("DIPsChanged: " & byDIPs)
    End Sub
End Module
