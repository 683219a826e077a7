' Stand-in for the robot's board, a device that is not rebuilt here. It reads the two-byte
' commands of telroTix.RoCar01 (command byte, argument) on standard input and answers each with
' two bytes (the command byte, a value) on standard output; each output prints on standard error
' what the robot now shows. Its arguments give the readings of the queries, such as B=4,1,7 D=12:
' B the cams (touch in bits 3 and 4), D the DIP switches, P the microphones, T the temperature.
' Each query gives the next of its readings, the last one repeats, and none given gives 0.
Module Board
    Sub Main(ByVal args() As String)
        Dim readings As New Dictionary(Of Char, Queue(Of Byte))
        For Each arg As String In args.Where(Function(given) given <> "")
            readings(arg(0)) = New Queue(Of Byte)
            For Each value As String In arg.Substring(2).Split(","c)
                readings(arg(0)).Enqueue(CByte(value))
            Next
        Next
        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim output As IO.Stream = Console.OpenStandardOutput()
        Dim command(1) As Byte
        Do While input.Read(command, 0, 1) = 1 AndAlso input.Read(command, 1, 1) = 1
            Dim name As Char = ChrW(command(0))
            Dim value As Byte = 1
            Select Case name
                Case "I"c
                    ' the hello: 1 says this is the robot
                Case "B"c, "D"c, "P"c, "T"c
                    value = 0
                    If readings.ContainsKey(name) Then
                        Dim values As Queue(Of Byte) = readings(name)
                        value = If(values.Count > 1, values.Dequeue(), values.Peek())
                    End If
                Case "L"c, "E"c
                    ' The LED byte comes inverted: a 1 bit is an LED that is off.
                    Console.Error.WriteLine("LEDs " & If(name = "L"c, 1, 2) & ": " & Convert.ToString(255 - command(1), 2).PadLeft(8, "0"c))
                Case "M"c
                    Console.Error.WriteLine("motors: " & command(1).ToString("X2"))
                Case "G"c, "S"c
                    Console.Error.WriteLine("display " & If(name = "G"c, 1, 2) & ": " & command(1))
                Case "Z"c
                    Console.Error.WriteLine("tone: " & If(command(1) = &H24, "off", command(1).ToString("X2")))
                Case Else
                    value = 0
            End Select
            output.Write(New Byte() {command(0), value}, 0, 2)
            output.Flush()
        Loop
    End Sub
End Module
