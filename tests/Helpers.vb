''' <summary>
''' Starts the controller stand-in on a free port with the given register lines, and stops it on Dispose.
''' </summary>
Public Class ControllerProcess
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly Server As Process

    Public Sub New(ParamArray Registers As String())
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Port = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Dim RegisterFile = Path.GetTempFileName()
        File.WriteAllLines(RegisterFile, Registers)
        Dim Program = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Controller.exe")
        Server = Process.Start(New ProcessStartInfo("mono", $"""{Program}"" {Port} ""{RegisterFile}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
    End Sub

End Class

Public Module Ui

    ''' <summary>
    ''' Pumps messages, so that the form's timer ticks, until Condition holds; fails after ten seconds.
    ''' </summary>
    Public Sub WaitFor(Condition As Func(Of Boolean))
        Dim Watch = Stopwatch.StartNew()
        While Not Condition()
            Assert.True(Watch.ElapsedMilliseconds < 10000, "Timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>
    ''' Shows a new form and connects it to the controller, as a user types its address and port and
    ''' clicks Connect.
    ''' </summary>
    Public Function Connected(Controller As ControllerProcess) As Main
        Dim Form As New Main
        Form.Show()
        Form.IPAddress.Text = "127.0.0.1"
        Form.Port.Text = Controller.Port
        Form.Connect.PerformClick()
        WaitFor(Function() Form.ToolStripStatusLabel1.Text.StartsWith("Connected"))
        Return Form
    End Function

    ''' <summary>
    ''' Waits until every phase of the polling cycle has read once more, by the count on the status line.
    ''' </summary>
    Public Sub WaitForCycle(Form As Main)
        Dim Readed = Function() CInt(Form.ToolStripStatusLabel1.Text.Split(" "c).Last())
        Dim Start = Readed()
        WaitFor(Function() Readed() >= Start + 2 * 118)
    End Sub

End Module
