Imports System.Reflection

' The windows of the kit share one message loop and the robot one COM1: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The robot stand-in of stubs/, started as stubs/start.sh starts it: the board, given the
''' readings of its queries, on the far end of a pseudo-terminal linked as COM1 in this folder.
''' </summary>
Public Class Robot
    Implements IDisposable
    Private ReadOnly line As New Process()
    Private ReadOnly lines As New List(Of String)
    Private ReadOnly ended As New Threading.ManualResetEvent(False)

    Public Sub New(ByVal ParamArray readings() As String)
        Dim board As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Board.exe")
        line.StartInfo = New ProcessStartInfo("socat", "pty,link=COM1,raw,echo=0 ""EXEC:mono " & board & " " & String.Join(" ", readings).Replace(",", "\,") & """")
        line.StartInfo.UseShellExecute = False
        line.StartInfo.RedirectStandardError = True
        AddHandler line.ErrorDataReceived, AddressOf Received
        line.Start()
        line.BeginErrorReadLine()
        Do Until IO.File.Exists("COM1")
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub Received(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        If e.Data Is Nothing Then ended.Set() Else lines.Add(e.Data)
    End Sub

    ''' <summary>Stops the robot and gives what it showed, in order.</summary>
    Public Function Shown() As List(Of String)
        Dispose()
        ended.WaitOne(5000)
        Return lines
    End Function

    ''' <summary>Holds the serial line, so that no reply comes back.</summary>
    Public Sub Pause()
        Process.Start("kill", "-STOP " & line.Id).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not line.HasExited Then
            line.Kill()
            line.WaitForExit()
        End If
        IO.File.Delete("COM1")
    End Sub
End Class

''' <summary>
''' Closes each message box that the code under test opens, and keeps its text.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable
    Private WithEvents closer As New Timer With {.Interval = 50, .Enabled = True}
    Public ReadOnly Texts As New List(Of String)

    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If box.GetType().Name = "MessageBoxForm" Then
                Texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                box.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
    End Sub
End Class

Public Module Input
    ''' <summary>Calls a control's protected On... method, as the user's input would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal name As String, ByVal e As EventArgs)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' A timer that, on each tick, brings rc's wait for a reply to its limit: a reply that never
    ''' comes ends the wait at once rather than after minutes.
    ''' </summary>
    Public Function Timeout(ByVal rc As telroTix.RoCar01) As Timer
        Dim delay As FieldInfo = GetType(telroTix.RoCar01).GetField("delay", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub() delay.SetValue(rc, 100000000L)
        Return timer
    End Function
End Module
