' Shows and drives a Modbus device from a form. Registers read through FMBMaster are decoded in
' order, using a cursor over the last pushed array, and button clicks write holding registers
' back. The load handler builds the control groups and the row-number dictionaries that the click
' handlers and UpdateObjects rely on, so it must run before any of them. UpdateObjects switches
' control states only when the connection changes, and it keeps the previous state in a static
' local. Row buttons share handlers: each picks its row from its Tag, and a missing Tag means
' every row.
Partial Public Class Main
    Inherits Form

#Region "Modbus Data to Registers Methods"

    ''' <summary>
    ''' Clears the array, the cursor and the running count. A pop before the next StackPushRegisters
    ''' would read Length on Nothing, so a push must come first.
    ''' </summary>
    Private Sub StackReset()
        FRegisters = Nothing
        FRegisterIndex = 0
        FRegistersReaded = 0
    End Sub

    ' Push the read data, housing the Modbus frame, onto the data stack
    Private Sub StackPushRegisters(Data As Integer())
        ' The new array replaces the old one rather than adding to it, so any registers not yet
        ' popped are dropped and the cursor restarts at 0. FRegistersReaded keeps growing across
        ' pushes until StackReset; for example, pushing 10 and then 6 registers gives 16.
        ' UpdateObjects shows this count in the status bar.
        FRegisters = Data
        FRegisterIndex = 0
        FRegistersReaded += Data.Length
    End Sub

    ' Pop signed integer 16 bit and remove the data from the stack
    Private Function StackPopWordRegister() As Int16
        ' If a float on the frame is requested and it's split in two integer remaining on two different stacks (an error on transmission occurs),
        ' then return 0 instead of raise an exception when the data is requested and not present on the stack anymore
        If FRegisters.Length <= FRegisterIndex Then Return 0
        ' Each call consumes one element and advances the cursor by one. When the guard above
        ' returns 0, the cursor stays where it was.
        Dim Register As Int16 = CShort(FRegisters(FRegisterIndex))
        FRegisterIndex += 1
        Return Register
    End Function

    ' Pop signed integer 32 bit and remove the two data
    ' For registers address assignements, see manual.
    Private Function StackPopLongRegister() As Int32
        ' If a float on the frame is requested and it's split on two integer remaining on different stacks (an error on transmission occurs),
        ' then return 0 instead of raise an exception when the data is requested and not present on the stack anymore
        If FRegisters.Length - 1 <= FRegisterIndex Then Return 0
        ' The first element is the high word. Shifting an Int32 left by 16 drops whatever was
        ' above its low 16 bits.
        Dim Register As Int32 = FRegisters(FRegisterIndex) << 16
        ' The mask stops a negative low word, which carries ones in its upper bits, from
        ' overwriting the high word. Example: {1, -1} gives 65536 Or 65535 = 131071, and {65535,
        ' 0} gives &HFFFF0000, which is -65536.
        Register = Register Or (FRegisters(FRegisterIndex + 1) And &H0000FFFF)
        FRegisterIndex += 2
        Return Register
    End Function

#End Region

#Region "Form Initialize"

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Puts the register stack in its empty state before anything can push or pop.
        StackReset()

        FUpdatePhase = TUpdatePhase.DISCONNECTED

        ' UpdateObjects enables these when a connection appears and disables them when it goes.
        ' They are the write commands and Disconnect.
        ControlsEnabledWhileConnected = New Control() {Disconnect,
                                                       CustomAlarmOn1, CustomAlarmOn2, CustomAlarmOn3, CustomAlarmOn4, CustomAlarmOn5, CustomAlarmOn6, CustomAlarmOn7, CustomAlarmOn8, CustomAlarmOnAll, CustomAlarmOff1, CustomAlarmOff2, CustomAlarmOff3, CustomAlarmOff4, CustomAlarmOff5, CustomAlarmOff6, CustomAlarmOff7, CustomAlarmOff8, CustomAlarmOffAll,
                                                       CustomWarningOn1, CustomWarningOn2, CustomWarningOn3, CustomWarningOn4, CustomWarningOn5, CustomWarningOn6, CustomWarningOn7, CustomWarningOn8, CustomWarningOnAll, CustomWarningOff1, CustomWarningOff2, CustomWarningOff3, CustomWarningOff4, CustomWarningOff5, CustomWarningOff6, CustomWarningOff7, CustomWarningOff8, CustomWarningOffAll,
                                                       SharedMemorySend1, SharedMemorySend2, SharedMemorySend3, SharedMemorySend4, SharedMemorySend5, SharedMemorySend6, SharedMemorySend7, SharedMemorySend8, SharedMemorySendAll,
                                                       InputOn1, InputOn2, InputOn3, InputOn4, InputOn5, InputOn6, InputOn7, InputOn8, InputOn9, InputOn10, InputOn11, InputOn12, InputOn13, InputOn14, InputOn15, InputOn16, InputOnAll, InputOff1, InputOff2, InputOff3, InputOff4, InputOff5, InputOff6, InputOff7, InputOff8, InputOff9, InputOff10, InputOff11, InputOff12, InputOff13, InputOff14, InputOff15, InputOff16, InputOffAll}


        ' The inverse group: the connection settings and Connect can be edited only while
        ' disconnected.
        ControlsDisabledWhileConnected = New Control() {IPAddress, Port, Connect}

        ' On a disconnect UpdateObjects sets each of these to Untext, so stale readings are not
        ' left on screen.
        ControlsUntextedWhileUnconnected = New Control() {ModbusInterfaceLevel, FirmwareVersion, FirmwareRelease, SerialNumber, MachinePositionX, MachinePositionY, MachinePositionZ, TargetPositionX, TargetPositionY, TargetPositionZ, TargetPositionA, TargetPositionB, TargetPositionC, ProgramPositionX, ProgramPositionY, ProgramPositionZ, ProgramPositionA, ProgramPositionB, ProgramPositionC, WorkingOffsetX, WorkingOffsetY, WorkingOffsetZ, WorkingOffsetA, WorkingOffsetB, WorkingOffsetC, ActVelocityX, ActVelocityY, ActVelocityZ, ActVelocityA, ActVelocityB, ActVelocityC, MainCNCState, MainCNCStateDescription, CNCStates, AlarmCode, AlarmFieldA, AlarmFieldB, GCodeLine, ExecutionInfo, VirtualOutput1, VirtualOutput2, VirtualOutput3, VirtualOutput4, VirtualOutput5, VirtualOutput6, VirtualOutput7, VirtualOutput8, SharedMemoryA, SharedMemoryB, SharedMemoryC, SharedMemoryD, SharedMemoryE, SharedMemoryF, SharedMemoryH, SharedMemoryI, GCodeCommand, CustomAlarm1, CustomAlarm2, CustomAlarm3, CustomAlarm4, CustomAlarm5, CustomAlarm6, CustomAlarm7, CustomAlarm8, CustomWarning1, CustomWarning2, CustomWarning3, CustomWarning4, CustomWarning5, CustomWarning6, CustomWarning7, CustomWarning8, SharedMemory1, SharedMemory2, SharedMemory3, SharedMemory4, SharedMemory5, SharedMemory6, SharedMemory7, SharedMemory8, Input1, Input2, Input3, Input4, Input5, Input6, Input7, Input8, Input9, Input10, Input11, Input12, Input13, Input14, Input15, Input16}

        ' Untext marks a value with no live data; OnText and OffText are the two texts a flag is
        ' shown with.
        Untext = "***"
        OnText = "ON"
        OffText = "-"

        ' CNC state as string. Different state from MachineState.CNC
        MainCNCStateDictionary = New Dictionary(Of Integer, String) From {
            {0, "Init"},
            {1, "Init Fieldbus"},
            {2, "Alarm"},
            {3, "Idle"},
            {4, "Homing"},
            {5, "Jog"},
            {6, "Run"},
            {7, "Pause"},
            {8, "Limit"},
            {9, "Measuring Tool Offset"},
            {10, "Scan 3D"},
            {11, "Safety Idle"},
            {12, "Change Tool"},
            {13, "Safety"},
            {14, "Waiting Main Power"},
            {15, "Retract Tool"}
            }

        ' Maps a row number, 1 to 8, to the label that shows that output. The same row numbering
        ' runs through all the dictionaries below.
        VirtualOutputsIndices = New Dictionary(Of Integer, Label) From {
            {1, VirtualOutput1},
            {2, VirtualOutput2},
            {3, VirtualOutput3},
            {4, VirtualOutput4},
            {5, VirtualOutput5},
            {6, VirtualOutput6},
            {7, VirtualOutput7},
            {8, VirtualOutput8}
            }

        CustomAlarmsIndices = New Dictionary(Of Integer, Label) From {
            {1, CustomAlarm1},
            {2, CustomAlarm2},
            {3, CustomAlarm3},
            {4, CustomAlarm4},
            {5, CustomAlarm5},
            {6, CustomAlarm6},
            {7, CustomAlarm7},
            {8, CustomAlarm8}
            }

        CustomWarningsIndices = New Dictionary(Of Integer, Label) From {
            {1, CustomWarning1},
            {2, CustomWarning2},
            {3, CustomWarning3},
            {4, CustomWarning4},
            {5, CustomWarning5},
            {6, CustomWarning6},
            {7, CustomWarning7},
            {8, CustomWarning8}
            }

        VirtualInputsIndices = New Dictionary(Of Integer, Label) From {
            {1, Input1},
            {2, Input2},
            {3, Input3},
            {4, Input4},
            {5, Input5},
            {6, Input6},
            {7, Input7},
            {8, Input8},
            {9, Input9},
            {10, Input10},
            {11, Input11},
            {12, Input12},
            {13, Input13},
            {14, Input14},
            {15, Input15},
            {16, Input16}
            }


        ' WriteFlags matches a button's Tag against these keys. Row n writes the register
        ' HR_CUSTOM_ALARM_0n, and an All button writes all eight.
        CustomAlarmRegisters = New Dictionary(Of Integer, Integer) From {
            {1, HR_CUSTOM_ALARM_01},
            {2, HR_CUSTOM_ALARM_02},
            {3, HR_CUSTOM_ALARM_03},
            {4, HR_CUSTOM_ALARM_04},
            {5, HR_CUSTOM_ALARM_05},
            {6, HR_CUSTOM_ALARM_06},
            {7, HR_CUSTOM_ALARM_07},
            {8, HR_CUSTOM_ALARM_08}
            }

        ' Same scheme as CustomAlarmRegisters, used by the warning buttons.
        CustomWarningRegisters = New Dictionary(Of Integer, Integer) From {
            {1, HR_CUSTOM_WARNING_01},
            {2, HR_CUSTOM_WARNING_02},
            {3, HR_CUSTOM_WARNING_03},
            {4, HR_CUSTOM_WARNING_04},
            {5, HR_CUSTOM_WARNING_05},
            {6, HR_CUSTOM_WARNING_06},
            {7, HR_CUSTOM_WARNING_07},
            {8, HR_CUSTOM_WARNING_08}
            }

        ' Row n's send button reads this box and writes to the address given for n in
        ' SharedMemoryRegisters.
        SharedMemoryBoxIndices = New Dictionary(Of Integer, TextBox) From {
            {1, SharedMemoryBox1},
            {2, SharedMemoryBox2},
            {3, SharedMemoryBox3},
            {4, SharedMemoryBox4},
            {5, SharedMemoryBox5},
            {6, SharedMemoryBox6},
            {7, SharedMemoryBox7},
            {8, SharedMemoryBox8}
            }

        ' Each address is the first of a pair: SharedMemorySend_Click writes two registers
        ' starting here, high word first.
        SharedMemoryRegisters = New Dictionary(Of Integer, Integer) From {
            {1, HR_SHARED_MEMORY_01},
            {2, HR_SHARED_MEMORY_02},
            {3, HR_SHARED_MEMORY_03},
            {4, HR_SHARED_MEMORY_04},
            {5, HR_SHARED_MEMORY_05},
            {6, HR_SHARED_MEMORY_06},
            {7, HR_SHARED_MEMORY_07},
            {8, HR_SHARED_MEMORY_08}
            }

        ' Defaults for the connection fields. Connect_Click reads them as text when clicked.
        IPAddress.Text = "192.168.0.253"
        Port.Text = "502"
        StatusStripMain.Text = ""
        StatusStripMemoryLabel.Text = ""

        ' The timer raises Tick every 100 ms, and Options_Click can change the interval later.
        UpdateTimer.Enabled = True
        UpdateTimer.Interval = 100

        ' Runs once at load so the form starts in its disconnected look. The Static initializer in
        ' UpdateObjects explains why this first call always applies one full set of changes.
        UpdateObjects()

    End Sub

#End Region

    Private Sub UpdateObjects()
        ' The Static is set once, on the first call, to the opposite of the current state, so that
        ' call always sees a change. If the device is not connected at load, Connected starts True
        ' and the Else branch finds it True. That branch disables the command buttons, enables IP,
        ' Port and Connect, and fills the readings with Untext.
        Static Connected As Boolean = Not FMBMaster.Connected
        If FMBMaster.Connected Then
            ' Enabled flags change only on a transition, so repeated calls while connected leave
            ' the controls alone. The status text below is still refreshed on each call to show
            ' the growing register count.
            If Not Connected Then
                For Each Element In ControlsEnabledWhileConnected
                    Element.Enabled = True
                Next
                For Each Element In ControlsDisabledWhileConnected
                    Element.Enabled = False
                Next
            End If
            Connected = True
            ToolStripStatusLabel1.Text = "Connected with " & Me.IPAddress.Text & ":" & Me.Port.Text & " - Readed registers: " & FRegistersReaded
        Else
            If Connected Then
                For Each Element In ControlsEnabledWhileConnected
                    Element.Enabled = False
                Next
                For Each Element In ControlsDisabledWhileConnected
                    Element.Enabled = True
                Next
                For Each Element In ControlsUntextedWhileUnconnected
                    Element.Text = Untext
                Next
            End If
            Connected = False
            ToolStripStatusLabel1.Text = "Not Connected"
        End If

    End Sub

#Region "Buttons"

    ' A failed connect is shown and leaves the form disconnected; the next tick shows a good one.
    Private Sub Connect_Click(sender As Object, e As EventArgs) Handles Connect.Click
        ' The address and port assignments are inside the Try as well. An exception from setting
        ' them shows in the same box as one from Connect.
        Try
            FMBMaster.IPAddress = IPAddress.Text
            FMBMaster.Port = Port.Text
            FMBMaster.Connect()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "Connect")
        End Try
    End Sub

    Private Sub Disconnect_Click(sender As Object, e As EventArgs) Handles Disconnect.Click
        ' The controls do not change here. UpdateObjects sees Connected as False on its next run
        ' and switches them.
        FMBMaster.Disconnect()
    End Sub

    Private Sub Options_Click(sender As Object, e As EventArgs) Handles Options.Click
        ' The dialog opens with the current interval, and the new value is taken only on OK. Using
        ' disposes the dialog either way.
        Using Dialog As New Global.ModbusView.Options With {.PollingValue = UpdateTimer.Interval}
            If Dialog.ShowDialog(Me) = DialogResult.OK Then UpdateTimer.Interval = Dialog.PollingValue
        End Using
    End Sub

    ' One handler serves a row of buttons: a row's button holds its number in Tag, and an All button,
    ' with no Tag, serves every row.
    Private Sub CustomAlarmOn_Click(sender As Object, e As EventArgs) Handles CustomAlarmOn1.Click, CustomAlarmOn2.Click, CustomAlarmOn3.Click, CustomAlarmOn4.Click, CustomAlarmOn5.Click, CustomAlarmOn6.Click, CustomAlarmOn7.Click, CustomAlarmOn8.Click, CustomAlarmOnAll.Click
        ' sender is typed Object, so sender.Tag is resolved late-bound at run time and passed on
        ' as it is.
        WriteFlags(CustomAlarmRegisters, sender.Tag, 1)
    End Sub

    Private Sub CustomAlarmOff_Click(sender As Object, e As EventArgs) Handles CustomAlarmOff1.Click, CustomAlarmOff2.Click, CustomAlarmOff3.Click, CustomAlarmOff4.Click, CustomAlarmOff5.Click, CustomAlarmOff6.Click, CustomAlarmOff7.Click, CustomAlarmOff8.Click, CustomAlarmOffAll.Click
        WriteFlags(CustomAlarmRegisters, sender.Tag, 0)
    End Sub

    Private Sub CustomWarningOn_Click(sender As Object, e As EventArgs) Handles CustomWarningOn1.Click, CustomWarningOn2.Click, CustomWarningOn3.Click, CustomWarningOn4.Click, CustomWarningOn5.Click, CustomWarningOn6.Click, CustomWarningOn7.Click, CustomWarningOn8.Click, CustomWarningOnAll.Click
        WriteFlags(CustomWarningRegisters, sender.Tag, 1)
    End Sub

    Private Sub CustomWarningOff_Click(sender As Object, e As EventArgs) Handles CustomWarningOff1.Click, CustomWarningOff2.Click, CustomWarningOff3.Click, CustomWarningOff4.Click, CustomWarningOff5.Click, CustomWarningOff6.Click, CustomWarningOff7.Click, CustomWarningOff8.Click, CustomWarningOffAll.Click
        WriteFlags(CustomWarningRegisters, sender.Tag, 0)
    End Sub

    Private Sub WriteFlags(Registers As Dictionary(Of Integer, Integer), Row As Object, Value As Integer)
        For Each Flag In Registers
            ' A Nothing Row selects every entry, so an All button sends eight separate
            ' single-register writes. Otherwise the late-bound comparison matches only the key
            ' equal to the Tag; for example, Tag 3 on an alarm button writes only
            ' HR_CUSTOM_ALARM_03.
            If Row Is Nothing OrElse Row = Flag.Key Then FMBMaster.WriteSingleRegister(Flag.Value, Value)
        Next
    End Sub

    ' A box that holds no 32-bit integer writes nothing, and the label tells which and why.
    Private Sub SharedMemorySend_Click(sender As Object, e As EventArgs) Handles SharedMemorySend1.Click, SharedMemorySend2.Click, SharedMemorySend3.Click, SharedMemorySend4.Click, SharedMemorySend5.Click, SharedMemorySend6.Click, SharedMemorySend7.Click, SharedMemorySend8.Click, SharedMemorySendAll.Click
        ' Cleared first so an error from an earlier click does not outlive a send that succeeds.
        ' With All, the message left showing is the one from the last box that failed.
        StatusStripMemoryLabel.Text = ""
        For Each Box In SharedMemoryBoxIndices
            ' A row button skips every box but its own. An All button, whose Tag is Nothing, sends
            ' every box.
            If sender.Tag IsNot Nothing AndAlso sender.Tag <> Box.Key Then Continue For
            Dim Value As Integer
            ' TryParse accepts only the Int32 range. For example, 70000 goes out as {1, 4464},
            ' since 70000 >> 16 = 1 and 70000 And &HFFFF = 4464. -1 goes out as {-1, 65535},
            ' because >> keeps the sign.
            If Integer.TryParse(Box.Value.Text, Value) Then
                ' High word first, the order StackPopLongRegister reads back.
                FMBMaster.WriteMultipleRegisters(SharedMemoryRegisters(Box.Key), {Value >> 16, Value And &HFFFF})
            Else
                StatusStripMemoryLabel.Text = "Error: Shared memory " & Box.Key & " should be a 32-bit integer"
            End If
        Next
    End Sub

    Private Sub InputOn_Click(sender As Object, e As EventArgs) Handles InputOn1.Click, InputOn2.Click, InputOn3.Click, InputOn4.Click, InputOn5.Click, InputOn6.Click, InputOn7.Click, InputOn8.Click, InputOn9.Click, InputOn10.Click, InputOn11.Click, InputOn12.Click, InputOn13.Click, InputOn14.Click, InputOn15.Click, InputOn16.Click, InputOnAll.Click
        ' True makes WriteInputs set the chosen bits; InputOff_Click passes False to clear them.
        WriteInputs(sender.Tag, True)
    End Sub

    Private Sub InputOff_Click(sender As Object, e As EventArgs) Handles InputOff1.Click, InputOff2.Click, InputOff3.Click, InputOff4.Click, InputOff5.Click, InputOff6.Click, InputOff7.Click, InputOff8.Click, InputOff9.Click, InputOff10.Click, InputOff11.Click, InputOff12.Click, InputOff13.Click, InputOff14.Click, InputOff15.Click, InputOff16.Click, InputOffAll.Click
        WriteInputs(sender.Tag, False)
    End Sub

    ' Input n is bit n-1 of the word; the other bits stay as the controller holds them now. A closed
    ' connection reads no word and writes nothing.
    Private Sub WriteInputs(Row As Object, Value As Boolean)
        ' All covers the low 16 bits at once, while row 3 gives 1 << 2 = 4. Row is late-bound, so
        ' the subtraction and shift run on the Tag value at run time.
        Dim Mask = If(Row Is Nothing, &HFFFF, 1 << (Row - 1))
        ' The word is read first so that the write changes only the masked bits.
        For Each Inputs In FMBMaster.ReadHoldingRegisters(HR_VIRTUAL_INPUTS, 1)
            ' Or sets the masked bits and And Not clears them. With word 5 (inputs 1 and 3 on),
            ' turning input 3 off gives 5 And Not 4 = 1, which leaves only input 1 on.
            FMBMaster.WriteSingleRegister(HR_VIRTUAL_INPUTS, If(Value, Inputs Or Mask, Inputs And Not Mask))
        Next
    End Sub

#End Region

End Class
