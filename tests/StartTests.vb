''' <summary>
''' Opens the main form without a controller and checks its starting state: not connected, default
''' address and port, only Connect enabled, and placeholder stars in value fields sampled from each
''' group.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartsDisconnectedWithDefaultAddress()
        Using Form As New Main
            Form.Show()
            ' DoEvents processes pending window messages, so setup that runs when the form is
            ' shown is done before the asserts.
            Application.DoEvents()
            Assert.Equal("Not Connected", Form.ToolStripStatusLabel1.Text)
            Assert.Equal("192.168.0.253", Form.IPAddress.Text)
            Assert.Equal("502", Form.Port.Text)
            Assert.True(Form.Connect.Enabled)
            For Each Disabled As Control In {Form.Disconnect, Form.CustomAlarmOn1, Form.CustomWarningOffAll, Form.SharedMemorySend8, Form.InputOn16}
                Assert.False(Disabled.Enabled)
            Next
            For Each Value As Control In {Form.MachinePositionX, Form.FirmwareVersion, Form.VirtualOutput1, Form.CustomAlarm1, Form.SharedMemory1, Form.Input16}
                Assert.Equal("***", Value.Text)
            Next
        End Using
    End Sub

End Class
