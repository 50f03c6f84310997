Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One phase runs per timer tick and reads one block. Phases run in the order listed, and
    ''' HR_GET_MEMORY wraps back to IR_GET_INFO. With a 100 ms interval, each block is therefore
    ''' refreshed every 700 ms.
    ''' </summary>
    Enum TUpdatePhase
        DISCONNECTED
        IR_GET_INFO         ' Get Input Registers: Interface Level, Firmware Version, PCB Serial Number (4 registers)
        IR_GET_POSITIONS_1  ' Get Input Registers: Machine Coordinates, Uncorrected Target Coordinates, Uncorrected Program Coordinates (30 registers)
        IR_GET_POSITIONS_2  ' Get Input Registers: Working Offsets, Actual Feedrate Components (24 registers)
        IR_GET_STATE        ' Get Input Registers: Main CNC State, CNC States, Alarm Code, Execution Info, Virtual Outputs (9 registers)
        IR_GET_MEMORY       ' Get Input Registers: Shared Memory (18 registers)
        HR_GET_ALARMS       ' Get Holding Registers: Custom Alarms and Warnings (16 registers)
        HR_GET_MEMORY       ' Get Holding Registers: Shared Memory and Virtual Inputs (17 registers)
    End Enum

    ''' <summary>
    ''' UpdateObjects runs on every tick because it comes before the connection check. While the
    ''' client is not connected, nothing is read and the phase stays where it was.
    ''' </summary>
    Private Sub UpdateTimer_Tick(sender As Object, e As EventArgs) Handles UpdateTimer.Tick

        UpdateObjects()

        If (Not FMBMaster.Connected) Then Exit Sub
        Select Case FUpdatePhase
            ' The first connected tick only starts the cycle. The first read happens on the next
            ' tick.
            Case TUpdatePhase.DISCONNECTED
                FUpdatePhase = TUpdatePhase.IR_GET_INFO
            Case TUpdatePhase.IR_GET_INFO
                Dim IR_INFO_OFFSET As Integer
                Dim WordCount As Integer
                Dim LongCount As Integer

                IR_INFO_OFFSET = IR_MODBUS_INTERFACE_LEVEL
                WordCount = 2
                LongCount = 1
                ' The count is the single words plus two registers per 32-bit value: 2 + 1 * 2 = 4
                ' registers, 0 to 3. Every phase uses this formula. The pops that follow must
                ' consume exactly that many registers, in register order.
                StackPushRegisters(FMBMaster.ReadInputRegisters(IR_INFO_OFFSET, (WordCount * WORD_REGISTER_SIZE) + (LongCount * LONG_REGISTER_SIZE)))

                ModbusInterfaceLevel.Text = StackPopWordRegister

                Dim RawFirmwareRelease As Integer
                RawFirmwareRelease = StackPopWordRegister

                ' The high byte is the version and the low byte the release: 786 gives 3 and 18.
                FirmwareVersion.Text = RawFirmwareRelease >> 8
                FirmwareRelease.Text = RawFirmwareRelease Mod 256

                SerialNumber.Text = StackPopLongRegister

                FUpdatePhase = TUpdatePhase.IR_GET_POSITIONS_1
            Case TUpdatePhase.IR_GET_POSITIONS_1
                Dim IR_MACHINE_COORDINATES_OFFSET As Integer
                Dim WordCount As Integer
                Dim LongCount As Integer

                ' This block starts right after the four info registers. Each coordinate is a
                ' 32-bit count of thousandths, so 12345 is shown as 12.345.
                IR_MACHINE_COORDINATES_OFFSET = IR_MACHINE_POSITION_X
                WordCount = 0
                ' 15 coordinates (3 machine + 6 target + 6 program) make 30 registers, 4 to 33.
                LongCount = 15

                ' Get all 30 16-bit input registers containing CNC coordinates (each coordinate takes 2 registers)
                StackPushRegisters(FMBMaster.ReadInputRegisters(IR_MACHINE_COORDINATES_OFFSET, (WordCount * WORD_REGISTER_SIZE) + (LongCount * LONG_REGISTER_SIZE)))

                ' Unpack the machine coordinates
                MachinePositionX.Text = (StackPopLongRegister / 1000).ToString("0.000")
                MachinePositionY.Text = (StackPopLongRegister / 1000).ToString("0.000")
                MachinePositionZ.Text = (StackPopLongRegister / 1000).ToString("0.000")

                ' Unpack the uncorrected target coordinates
                TargetPositionX.Text = (StackPopLongRegister / 1000).ToString("0.000")
                TargetPositionY.Text = (StackPopLongRegister / 1000).ToString("0.000")
                TargetPositionZ.Text = (StackPopLongRegister / 1000).ToString("0.000")
                TargetPositionA.Text = (StackPopLongRegister / 1000).ToString("0.000")
                TargetPositionB.Text = (StackPopLongRegister / 1000).ToString("0.000")
                TargetPositionC.Text = (StackPopLongRegister / 1000).ToString("0.000")

                ' Unpack the uncorrected program coordinates
                ProgramPositionX.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ProgramPositionY.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ProgramPositionZ.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ProgramPositionA.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ProgramPositionB.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ProgramPositionC.Text = (StackPopLongRegister / 1000).ToString("0.000")

                ' Proceed to the next phase
                FUpdatePhase = TUpdatePhase.IR_GET_POSITIONS_2
            Case TUpdatePhase.IR_GET_POSITIONS_2
                Dim IR_WORKING_COORDINATES_OFFSET As Integer
                Dim WordCount As Integer
                Dim LongCount As Integer

                IR_WORKING_COORDINATES_OFFSET = IR_WORKING_OFFSET_X
                WordCount = 0
                ' 6 offsets + 6 velocities at 2 registers each make 24 registers, 46 to 69.
                ' Velocities use the same thousandths scaling.
                LongCount = 12

                ' Get all 24 16-bit input registers containing working offsets and actual feedrate components (each coordinate/velocity takes 2 registers)
                StackPushRegisters(FMBMaster.ReadInputRegisters(IR_WORKING_COORDINATES_OFFSET, (WordCount * WORD_REGISTER_SIZE) + (LongCount * LONG_REGISTER_SIZE)))

                ' Unpack the working offsets
                WorkingOffsetX.Text = (StackPopLongRegister / 1000).ToString("0.000")
                WorkingOffsetY.Text = (StackPopLongRegister / 1000).ToString("0.000")
                WorkingOffsetZ.Text = (StackPopLongRegister / 1000).ToString("0.000")
                WorkingOffsetA.Text = (StackPopLongRegister / 1000).ToString("0.000")
                WorkingOffsetB.Text = (StackPopLongRegister / 1000).ToString("0.000")
                WorkingOffsetC.Text = (StackPopLongRegister / 1000).ToString("0.000")

                ' Unpack the feedrate components
                ActVelocityX.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ActVelocityY.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ActVelocityZ.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ActVelocityA.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ActVelocityB.Text = (StackPopLongRegister / 1000).ToString("0.000")
                ActVelocityC.Text = (StackPopLongRegister / 1000).ToString("0.000")

                FUpdatePhase = TUpdatePhase.IR_GET_STATE
            Case TUpdatePhase.IR_GET_STATE
                Dim IR_STATES_OFFSET As Integer
                Dim WordCount As Integer
                Dim LongCount As Integer

                IR_STATES_OFFSET = IR_MAIN_CNC_STATE
                WordCount = 7
                ' 7 words plus 1 32-bit value (the G-code line) make 9 registers, 70 to 78. The
                ' pops below follow that layout.
                LongCount = 1
                ' Get 9 16-bit input registers containing the machine state and status values
                StackPushRegisters(FMBMaster.ReadInputRegisters(IR_STATES_OFFSET, (WordCount * WORD_REGISTER_SIZE) + (LongCount * LONG_REGISTER_SIZE)))

                Dim CNCState As Int16
                CNCState = StackPopWordRegister
                MainCNCState.Text = CNCState
                ' Codes missing from MainCNCStateDictionary are shown as "(unknown)" instead of
                ' raising.
                If MainCNCStateDictionary.ContainsKey(CNCState) Then
                    MainCNCStateDescription.Text = MainCNCStateDictionary(CNCState)
                Else
                    MainCNCStateDescription.Text = "(unknown)"
                End If
                CNCStates.Text = StackPopWordRegister

                Dim AlarmCodeValue As Integer
                Dim AlarmFieldAValue As Integer
                Dim AlarmFieldBValue As Integer
                ' All three alarm words are popped even when there is no alarm, so the reads that
                ' follow stay aligned.
                AlarmCodeValue = StackPopWordRegister
                AlarmFieldAValue = StackPopWordRegister
                AlarmFieldBValue = StackPopWordRegister
                ' A code of 0 is treated as no alarm. The fields are then blanked so stale values
                ' are not shown.
                If AlarmCodeValue <> 0 Then
                    AlarmCode.Text = AlarmCodeValue
                    AlarmFieldA.Text = AlarmFieldAValue
                    AlarmFieldB.Text = AlarmFieldBValue
                Else
                    AlarmCode.Text = "(no alarms)"
                    AlarmFieldA.Text = ""
                    AlarmFieldB.Text = ""
                End If

                GCodeLine.Text = StackPopLongRegister
                ExecutionInfo.Text = StackPopWordRegister

                Dim VirtualOut As Integer
                VirtualOut = StackPopWordRegister
                For VOIndex As Integer = 1 To 8
                    ' Bit VOIndex - 1 drives output VOIndex, so a value of 5 turns outputs 1 and 3
                    ' on. VirtualOutputsIndices must hold keys 1 to 8.
                    If (((VirtualOut >> (VOIndex - 1)) Mod 2) = 0) Then
                        VirtualOutputsIndices(VOIndex).Text = OffText
                    Else
                        VirtualOutputsIndices(VOIndex).Text = OnText
                    End If
                Next

                ' Proceed to the next phase
                FUpdatePhase = TUpdatePhase.IR_GET_MEMORY
            Case TUpdatePhase.IR_GET_MEMORY
                Dim IR_SHARED_MEMORY_OFFSET As Integer
                Dim WordCount As Integer
                Dim LongCount As Integer

                IR_SHARED_MEMORY_OFFSET = IR_SHARED_MEMORY_01
                WordCount = 0
                ' 9 values at 2 registers each make 18 registers, 79 to 96: eight shared memory
                ' slots, then the G-code command.
                LongCount = 9


                ' Get 18 16-bit input registers containing the shared memory values mapped as long (32-bit) numbers
                StackPushRegisters(FMBMaster.ReadInputRegisters(IR_SHARED_MEMORY_OFFSET, (WordCount * WORD_REGISTER_SIZE) + (LongCount * LONG_REGISTER_SIZE)))

                ' Unpack the shared memory values
                SharedMemoryA.Text = StackPopLongRegister
                SharedMemoryB.Text = StackPopLongRegister
                SharedMemoryC.Text = StackPopLongRegister
                SharedMemoryD.Text = StackPopLongRegister
                SharedMemoryE.Text = StackPopLongRegister
                SharedMemoryF.Text = StackPopLongRegister
                SharedMemoryH.Text = StackPopLongRegister
                SharedMemoryI.Text = StackPopLongRegister
                GCodeCommand.Text = StackPopLongRegister

                ' Proceed to the next phase
                FUpdatePhase = TUpdatePhase.HR_GET_ALARMS
            Case TUpdatePhase.HR_GET_ALARMS
                Dim HR_CUSTOM_ALARMS_OFFSET As Integer
                Dim WordCount As Integer
                Dim LongCount As Integer

                HR_CUSTOM_ALARMS_OFFSET = HR_CUSTOM_ALARM_01
                WordCount = 16
                ' 16 single-word registers, 0 to 15: eight custom alarms followed by eight custom
                ' warnings.
                LongCount = 0
                ' Get 16 16-bit holding registers containing custom alarms and custom warnings
                StackPushRegisters(FMBMaster.ReadHoldingRegisters(HR_CUSTOM_ALARMS_OFFSET, (WordCount * WORD_REGISTER_SIZE) + (LongCount * LONG_REGISTER_SIZE)))

                ' Normally you read out "WordCount" registers to pop words from the
                ' current register stack. In this case, you can load those with an
                ' equivalent Dictionary object make a search and lookup the corresponding
                ' "Text" field of the corresponding "indexed" label or sequence of labels.
                For Index As Integer = 1 To 8
                    ' Any nonzero word counts as on. Each test pops one register, so the alarms
                    ' loop must run before the warnings loop. CustomAlarmsIndices and
                    ' CustomWarningsIndices must hold keys 1 to 8.
                    If StackPopWordRegister = 0 Then
                        CustomAlarmsIndices(Index).Text = OffText
                    Else
                        CustomAlarmsIndices(Index).Text = OnText
                    End If
                Next
                For Index As Integer = 1 To 8
                    If StackPopWordRegister = 0 Then
                        CustomWarningsIndices(Index).Text = OffText
                    Else
                        CustomWarningsIndices(Index).Text = OnText
                    End If
                Next

                FUpdatePhase = TUpdatePhase.HR_GET_MEMORY
            Case TUpdatePhase.HR_GET_MEMORY
                Dim HR_SHARED_MEMORY_OFFSET As Integer
                Dim WordCount As Integer
                Dim LongCount As Integer

                HR_SHARED_MEMORY_OFFSET = HR_SHARED_MEMORY_01
                WordCount = 1
                ' 1 word + 8 values * 2 = 17 registers, 17 to 33. The virtual inputs word is the
                ' last one.
                LongCount = 8

                ' Get 17 16-bit holding registers containing the shared memory values mapped as long (32-bit) numbers and the virtual inputs
                StackPushRegisters(FMBMaster.ReadHoldingRegisters(HR_SHARED_MEMORY_OFFSET, (WordCount * WORD_REGISTER_SIZE) + (LongCount * LONG_REGISTER_SIZE)))

                ' Unpack the shared memory values
                SharedMemory1.Text = StackPopLongRegister
                SharedMemory2.Text = StackPopLongRegister
                SharedMemory3.Text = StackPopLongRegister
                SharedMemory4.Text = StackPopLongRegister
                SharedMemory5.Text = StackPopLongRegister
                SharedMemory6.Text = StackPopLongRegister
                SharedMemory7.Text = StackPopLongRegister
                SharedMemory8.Text = StackPopLongRegister

                Dim VirtualIn As Integer
                VirtualIn = StackPopWordRegister

                For VIIndex As Integer = 1 To 16
                    ' This uses the same bit mapping as the outputs, over 16 bits: a value of 3
                    ' turns inputs 1 and 2 on. VirtualInputsIndices must hold keys 1 to 16.
                    If (((VirtualIn >> (VIIndex - 1)) Mod 2) = 0) Then
                        VirtualInputsIndices(VIIndex).Text = OffText
                    Else
                        VirtualInputsIndices(VIIndex).Text = OnText
                    End If
                Next

                ' Proceed to the first phase, again
                FUpdatePhase = TUpdatePhase.IR_GET_INFO
        End Select

    End Sub

End Class
