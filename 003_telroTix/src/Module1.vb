''' <summary>
''' Shared reply state, event selector and kernel32 Sleep import for the device class.
''' </summary>
Module Module1
    Public inval As Integer
    Public flag, comp As Byte
    Public EventSelect As Integer
    Public Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As Integer)
End Module
