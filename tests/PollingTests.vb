''' <summary>
''' Loads known register values into the controller, waits until every phase has read again, and
''' checks that each block is decoded into the expected labels, including negative 32-bit values,
''' bit fields and the fallbacks for an unknown state and an absent alarm.
''' </summary>
Public Class PollingTests

    <Fact>
    Public Sub FullCycleShowsEveryBlock()
        Using Controller As New ControllerProcess(
            "input 1 786", "input 2 1", "input 3 34464",
            "input 5 12345", "input 6 -1", "input 7 -1", "input 10 -2", "input 11 0", "input 33 500",
            "input 47 1500", "input 68 -1", "input 69 -250",
            "input 70 6", "input 71 3", "input 73 5", "input 76 42", "input 77 2", "input 78 5",
            "input 80 100", "input 93 -1", "input 94 -2",
            "holding 1 1", "holding 15 1", "holding 17 1", "holding 32 7", "holding 33 32768"),
            Form = Connected(Controller)
            WaitForCycle(Form)
            ' 786 is 3 * 256 + 18, and registers 2 and 3 give 1 * 65536 + 34464 = 100000, with the
            ' high word first.
            Assert.Equal({"3", "18", "100000"}, {Form.FirmwareVersion.Text, Form.FirmwareRelease.Text, Form.SerialNumber.Text})
            ' Registers 10 and 11 hold -2 and 0, so TargetPositionX is -2 * 65536 = -131072
            ' thousandths.
            Assert.Equal({"12.345", "-0.001", "-131.072", "0.500"}, {Form.MachinePositionX.Text, Form.MachinePositionY.Text, Form.TargetPositionX.Text, Form.ProgramPositionC.Text})
            Assert.Equal({"1.500", "-0.250"}, {Form.WorkingOffsetX.Text, Form.ActVelocityC.Text})
            Assert.Equal({"6", "Run", "3"}, {Form.MainCNCState.Text, Form.MainCNCStateDescription.Text, Form.CNCStates.Text})
            ' Register 73 holds 5, but the alarm code at 72 is 0, so both fields are blanked.
            Assert.Equal({"(no alarms)", "", ""}, {Form.AlarmCode.Text, Form.AlarmFieldA.Text, Form.AlarmFieldB.Text})
            Assert.Equal({"42", "2"}, {Form.GCodeLine.Text, Form.ExecutionInfo.Text})
            ' Register 78 holds 5, binary 101, which turns outputs 1 and 3 on.
            Assert.Equal({"ON", "-", "ON", "-", "-", "-", "-", "-"}, {Form.VirtualOutput1.Text, Form.VirtualOutput2.Text, Form.VirtualOutput3.Text, Form.VirtualOutput4.Text, Form.VirtualOutput5.Text, Form.VirtualOutput6.Text, Form.VirtualOutput7.Text, Form.VirtualOutput8.Text})
            Assert.Equal({"100", "0", "-2"}, {Form.SharedMemoryA.Text, Form.SharedMemoryB.Text, Form.SharedMemoryI.Text})
            Assert.Equal({"-", "ON", "-", "ON"}, {Form.CustomAlarm1.Text, Form.CustomAlarm2.Text, Form.CustomWarning1.Text, Form.CustomWarning8.Text})
            Assert.Equal({"65536", "7"}, {Form.SharedMemory1.Text, Form.SharedMemory8.Text})
            ' Holding 33 holds 32768, which is bit 15 alone, so only Input16 is ON.
            Assert.Equal({"-", "-", "ON"}, {Form.Input1.Text, Form.Input15.Text, Form.Input16.Text})
        End Using
    End Sub

    <Fact>
    Public Sub UnnamedStateAndAlarmCodeShowTheirNumbers()
        Using Controller As New ControllerProcess("input 70 99", "input 72 101", "input 73 5", "input 74 -7"), Form = Connected(Controller)
            WaitForCycle(Form)
            ' State 99 has no entry in MainCNCStateDictionary, and the nonzero alarm code 101
            ' makes both fields show, the negative -7 included.
            Assert.Equal({"99", "(unknown)"}, {Form.MainCNCState.Text, Form.MainCNCStateDescription.Text})
            Assert.Equal({"101", "5", "-7"}, {Form.AlarmCode.Text, Form.AlarmFieldA.Text, Form.AlarmFieldB.Text})
        End Using
    End Sub

End Class
