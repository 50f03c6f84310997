''' <summary>
''' Runs the connected form against a controller process, clicking write buttons and polling labels
''' with WaitFor until the read-back shows each change. Every test checks that a single write
''' touches only its own bit or value and that the all-buttons set or clear a whole group. The
''' shared memory test also checks that invalid text is rejected with a status message while valid
''' entries still go through.
''' </summary>
Public Class WriteTests

    ''' <summary>
    ''' Returns the labels' text in argument order, so a group of indicators can be compared with
    ''' one Assert.Equal or checked with All.
    ''' </summary>
    Private Shared Function Texts(ParamArray Labels As Label()) As String()
        Return Labels.Select(Function(Value) Value.Text).ToArray()
    End Function

    <Fact>
    Public Sub CustomAlarmsSwitchOnAndOff()
        Using Controller As New ControllerProcess(), Form = Connected(Controller)
            ' PerformClick does nothing for a button that cannot be selected, so the tab holding
            ' the buttons is shown first.
            Form.TabFolder.SelectedTab = Form.TabAlarms
            Form.CustomAlarmOn3.PerformClick()
            WaitFor(Function() Form.CustomAlarm3.Text = "ON")
            ' Alarms 2 and 4 and warning 3 must stay off, showing that the click set only alarm 3
            ' and not the warning with the same number.
            Assert.Equal({"-", "-", "-"}, Texts(Form.CustomAlarm2, Form.CustomAlarm4, Form.CustomWarning3))
            Form.CustomAlarmOff3.PerformClick()
            WaitFor(Function() Form.CustomAlarm3.Text = "-")
            Form.CustomAlarmOnAll.PerformClick()
            WaitFor(Function() Texts(Form.CustomAlarm1, Form.CustomAlarm2, Form.CustomAlarm3, Form.CustomAlarm4, Form.CustomAlarm5, Form.CustomAlarm6, Form.CustomAlarm7, Form.CustomAlarm8).All(Function(Text) Text = "ON"))
            ' Switching every alarm on must leave the warnings untouched.
            Assert.Equal("-", Form.CustomWarning1.Text)
            Form.CustomAlarmOffAll.PerformClick()
            WaitFor(Function() Texts(Form.CustomAlarm1, Form.CustomAlarm2, Form.CustomAlarm3, Form.CustomAlarm4, Form.CustomAlarm5, Form.CustomAlarm6, Form.CustomAlarm7, Form.CustomAlarm8).All(Function(Text) Text = "-"))
        End Using
    End Sub

    <Fact>
    Public Sub CustomWarningsSwitchOnAndOff()
        Using Controller As New ControllerProcess(), Form = Connected(Controller)
            Form.TabFolder.SelectedTab = Form.TabAlarms
            Form.CustomWarningOn5.PerformClick()
            WaitFor(Function() Form.CustomWarning5.Text = "ON")
            ' As in the alarm test, only warning 5 may change, and neither its neighbours nor
            ' alarm 5.
            Assert.Equal({"-", "-", "-"}, Texts(Form.CustomWarning4, Form.CustomWarning6, Form.CustomAlarm5))
            Form.CustomWarningOff5.PerformClick()
            WaitFor(Function() Form.CustomWarning5.Text = "-")
            Form.CustomWarningOnAll.PerformClick()
            WaitFor(Function() Texts(Form.CustomWarning1, Form.CustomWarning2, Form.CustomWarning3, Form.CustomWarning4, Form.CustomWarning5, Form.CustomWarning6, Form.CustomWarning7, Form.CustomWarning8).All(Function(Text) Text = "ON"))
            Assert.Equal("-", Form.CustomAlarm8.Text)
            Form.CustomWarningOffAll.PerformClick()
            WaitFor(Function() Texts(Form.CustomWarning1, Form.CustomWarning2, Form.CustomWarning3, Form.CustomWarning4, Form.CustomWarning5, Form.CustomWarning6, Form.CustomWarning7, Form.CustomWarning8).All(Function(Text) Text = "-"))
        End Using
    End Sub

    <Fact>
    Public Sub SharedMemorySendsReadBackTheSameNumber()
        Using Controller As New ControllerProcess("holding 22 9"), Form = Connected(Controller)
            Form.TabFolder.SelectedTab = Form.TabMemory
            ' "abc" is not a number, so sending slot 3 must fail with the status message.
            Form.SharedMemoryBox3.Text = "abc"
            Form.SharedMemorySend3.PerformClick()
            Assert.Equal("Error: Shared memory 3 should be a 32-bit integer", Form.StatusStripMemoryLabel.Text)
            ' -5 and 70000 cover a negative value and one too large for 16 bits, so the read-back
            ' shows a signed 32-bit value makes the round trip.
            Form.SharedMemoryBox1.Text = "-5"
            Form.SharedMemoryBox2.Text = "70000"
            Form.SharedMemorySend1.PerformClick()
            Form.SharedMemorySend2.PerformClick()
            ' A valid send clears the earlier error text.
            Assert.Equal("", Form.StatusStripMemoryLabel.Text)
            WaitFor(Function() Form.SharedMemory1.Text = "-5" AndAlso Form.SharedMemory2.Text = "70000")
            ' Slot 3 still shows 9, matching the 9 given to the controller process, so the
            ' rejected send left it unchanged.
            Assert.Equal("9", Form.SharedMemory3.Text)

            Form.SharedMemoryBox4.Text = "-400000"
            Form.SharedMemoryBox5.Text = "-500000"
            Form.SharedMemoryBox6.Text = "-600000"
            Form.SharedMemoryBox7.Text = "-700000"
            Form.SharedMemoryBox8.Text = "-800000"
            ' Box 3 still holds "abc" here, so sending all writes the other seven slots, slot 3
            ' keeps 9, and the same error is shown again.
            Form.SharedMemorySendAll.PerformClick()
            WaitFor(Function() Form.SharedMemory8.Text = "-800000")
            Assert.Equal({"-5", "70000", "9", "-400000", "-500000", "-600000", "-700000"}, Texts(Form.SharedMemory1, Form.SharedMemory2, Form.SharedMemory3, Form.SharedMemory4, Form.SharedMemory5, Form.SharedMemory6, Form.SharedMemory7))
            Assert.Equal("Error: Shared memory 3 should be a 32-bit integer", Form.StatusStripMemoryLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VirtualInputsKeepTheOtherBits()
        ' The 2 given to the controller has only its second bit set, which is why Input2 is
        ' expected ON without being clicked.
        Using Controller As New ControllerProcess("holding 33 2"), Form = Connected(Controller)
            Form.TabFolder.SelectedTab = Form.TabInputs
            Form.InputOn16.PerformClick()
            Form.InputOn1.PerformClick()
            WaitFor(Function() Form.Input16.Text = "ON" AndAlso Form.Input1.Text = "ON")
            ' Setting inputs 1 and 16 must keep input 2 on and input 15 off, so each click changes
            ' one bit and leaves the others as they were.
            Assert.Equal({"ON", "-"}, Texts(Form.Input2, Form.Input15))
            Form.InputOff16.PerformClick()
            WaitFor(Function() Form.Input16.Text = "-")
            Assert.Equal({"ON", "ON"}, Texts(Form.Input1, Form.Input2))
            Form.InputOnAll.PerformClick()
            WaitFor(Function() Texts(Form.Input1, Form.Input2, Form.Input3, Form.Input4, Form.Input5, Form.Input6, Form.Input7, Form.Input8, Form.Input9, Form.Input10, Form.Input11, Form.Input12, Form.Input13, Form.Input14, Form.Input15, Form.Input16).All(Function(Text) Text = "ON"))
            ' Off all clears every input, including input 2 from the starting value.
            Form.InputOffAll.PerformClick()
            WaitFor(Function() Texts(Form.Input1, Form.Input2, Form.Input3, Form.Input4, Form.Input5, Form.Input6, Form.Input7, Form.Input8, Form.Input9, Form.Input10, Form.Input11, Form.Input12, Form.Input13, Form.Input14, Form.Input15, Form.Input16).All(Function(Text) Text = "-"))
        End Using
    End Sub

End Class
