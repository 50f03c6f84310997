''' <summary>
''' Runs a real form against a controller process on a free loopback port and checks how connecting,
''' disconnecting, losing the server and failing to connect change the status line, the buttons and
''' the shown values. The buttons are clicked with PerformClick, and WaitFor pumps messages so the
''' polling timer can tick until the expected text appears.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub ConnectThenDisconnectBlanksTheValues()
        ' Holding register 33 is the last word of the HR_GET_MEMORY block, the virtual inputs, so
        ' its value 1 sets bit 0 and Input1 turns ON only after that phase has run.
        Using Controller As New ControllerProcess("holding 33 1"), Form = Connected(Controller)
            Assert.StartsWith($"Connected with 127.0.0.1:{Controller.Port} - Readed registers: ", Form.ToolStripStatusLabel1.Text)
            Assert.False(Form.Connect.Enabled)
            Assert.False(Form.IPAddress.Enabled)
            Assert.True(Form.Disconnect.Enabled)
            Assert.True(Form.InputOn1.Enabled)
            WaitFor(Function() Form.Input1.Text = "ON")

            Form.Disconnect.PerformClick()
            WaitFor(Function() Form.ToolStripStatusLabel1.Text = "Not Connected")
            Assert.Equal("***", Form.Input1.Text)
            Assert.Equal("***", Form.MachinePositionX.Text)
            Assert.True(Form.Connect.Enabled)
            Assert.False(Form.Disconnect.Enabled)
            Assert.False(Form.InputOn1.Enabled)

            Form.Connect.PerformClick()
            WaitFor(Function() Form.Input1.Text = "ON")
        End Using
    End Sub

    <Fact>
    Public Sub ControllerGoneLeavesTheFormDisconnected()
        Dim Controller As New ControllerProcess()
        Using Form = Connected(Controller)
            WaitForCycle(Form)
            ' Killing the server after a full cycle drops the connection while polling, and the
            ' form must then fall back to the disconnected state on its own.
            Controller.Dispose()
            WaitFor(Function() Form.ToolStripStatusLabel1.Text = "Not Connected")
            Assert.Equal("***", Form.FirmwareVersion.Text)
            Assert.True(Form.Connect.Enabled)
            Assert.False(Form.Disconnect.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FailedConnectIsShownAndStaysDisconnected()
        ' Disposing the process at once leaves a port on which nothing listens, so connecting
        ' there fails, and "abc" is a port that is not a number.
        Dim Closed As New ControllerProcess()
        Closed.Dispose()
        Using Form As New Main
            Form.Show()
            Form.IPAddress.Text = "127.0.0.1"
            For Each Port In {CStr(Closed.Port), "abc"}
                Dim Shown As New List(Of String)
                Form.Port.Text = Port
                ' The queued call runs inside the message loop of whatever the click opens,
                ' records the title of each other open form and closes it so that PerformClick can
                ' return; exactly one form titled Connect is expected.
                Form.BeginInvoke(Sub()
                                     For Each Box In Application.OpenForms.OfType(Of Form)().Where(Function(Open) Open IsNot Form).ToList()
                                         Shown.Add(Box.Text)
                                         Box.Close()
                                     Next
                                 End Sub)
                Form.Connect.PerformClick()
                Assert.Equal({"Connect"}, Shown)
                Dim Watch = Stopwatch.StartNew()
                WaitFor(Function() Watch.ElapsedMilliseconds > 300)
                Assert.Equal("Not Connected", Form.ToolStripStatusLabel1.Text)
                Assert.True(Form.Connect.Enabled)
            Next
        End Using
    End Sub

End Class
