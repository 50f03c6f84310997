' Holds the state behind a Windows Forms window that talks to a Modbus device through an
' EasyModbus client. It declares the on-screen controls for values such as working offsets, axis
' velocities, custom alarms, shared memory and virtual outputs, along with the client itself and
' the fields that track register reads. Two sets of address constants follow. In Modbus, input
' registers are read-only and holding registers are writable, so the IR_ constants locate values
' read from the device and the HR_ constants locate writable ones. The dictionaries at the end are
' declared without New, so each stays Nothing until something creates it.
Imports EasyModbus

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets form methods attach to these controls' events through Handles clauses, and
    ''' Friend makes each control reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents WorkingOffsetB As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents WorkingOffsetA As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents WorkingOffsetZ As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents WorkingOffsetY As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents WorkingOffsetX As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents PanelVelocity As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents ActVelocityC As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents ActVelocityB As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents ActVelocityA As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents ActVelocityZ As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents ActVelocityY As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents ActVelocityX As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents Label59 As Label
    ''' <summary>
    ''' Each custom alarm, numbered 1 to 8, has an On button, an Off button and a status label, and
    ''' there are eight HR_CUSTOM_ALARM holding registers at addresses 0 to 7.
    ''' </summary>
    Friend WithEvents CustomAlarmOff1 As Button
    Friend WithEvents CustomAlarmOn1 As Button
    Friend WithEvents CustomAlarm1 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents CustomAlarmOff2 As Button
    Friend WithEvents CustomAlarmOn2 As Button
    Friend WithEvents CustomAlarm2 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents CustomAlarmOff8 As Button
    Friend WithEvents CustomAlarmOn8 As Button
    Friend WithEvents CustomAlarm8 As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents CustomAlarmOff7 As Button
    Friend WithEvents CustomAlarmOn7 As Button
    Friend WithEvents CustomAlarm7 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents CustomAlarmOff6 As Button
    Friend WithEvents CustomAlarmOn6 As Button
    Friend WithEvents CustomAlarm6 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents CustomAlarmOff5 As Button
    Friend WithEvents CustomAlarmOn5 As Button
    Friend WithEvents CustomAlarm5 As Label
    Friend WithEvents Label84 As Label
    Friend WithEvents CustomAlarmOff4 As Button
    Friend WithEvents CustomAlarmOn4 As Button
    Friend WithEvents CustomAlarm4 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents CustomAlarmOff3 As Button
    Friend WithEvents CustomAlarmOn3 As Button
    Friend WithEvents CustomAlarm3 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents Label138 As Label
    ''' <summary>
    ''' There are eight shared memory labels, the same count as the IR_SHARED_MEMORY and
    ''' HR_SHARED_MEMORY constants.
    ''' </summary>
    Friend WithEvents SharedMemoryI As Label
    Friend WithEvents SharedMemoryH As Label
    Friend WithEvents SharedMemoryF As Label
    Friend WithEvents SharedMemoryE As Label
    Friend WithEvents SharedMemoryD As Label
    Friend WithEvents SharedMemoryC As Label
    Friend WithEvents SharedMemoryB As Label
    Friend WithEvents SharedMemoryA As Label
    ''' <summary>
    ''' There are eight virtual output labels, and IR_VIRTUAL_OUTPUTS is a single 16-bit register,
    ''' which is wide enough to carry eight separate flags.
    ''' </summary>
    Friend WithEvents GroupBoxOutputs As GroupBox
    Friend WithEvents VirtualOutput8 As Label
    Friend WithEvents VirtualOutput7 As Label
    Friend WithEvents VirtualOutput6 As Label
    Friend WithEvents VirtualOutput5 As Label
    Friend WithEvents VirtualOutput4 As Label
    Friend WithEvents VirtualOutput3 As Label
    Friend WithEvents VirtualOutput2 As Label
    Friend WithEvents VirtualOutput1 As Label
    Friend WithEvents Label154 As Label
    Friend WithEvents Label155 As Label
    Friend WithEvents Label156 As Label
    Friend WithEvents Label157 As Label
    Friend WithEvents Label158 As Label
    Friend WithEvents Label159 As Label
    Friend WithEvents Label160 As Label
    Friend WithEvents Label161 As Label
    Friend WithEvents Label146 As Label
    Friend WithEvents ModbusInterfaceLevel As Label

    ''' <summary>
    ''' The client is built by the ModbusClient default constructor when the form is constructed, so
    ''' it exists before any connection settings are applied.
    ''' </summary>
    Private FMBMaster As New ModbusClient
    ''' <summary>
    ''' The array is declared without a size, so it is Nothing until one is assigned; EasyModbus
    ''' register reads return one Integer for each 16-bit register.
    ''' </summary>
    Private FRegisters() As Integer 'Output Bits/Registers Request
    ''' <summary>
    ''' The Integer fields start at 0, and FUpdatePhase starts at its type's default value until
    ''' code sets it.
    ''' </summary>
    Private FRegisterIndex As Integer
    Private FRegistersReaded As Integer
    Private FUpdatePhase As TUpdatePhase
    ''' <summary>
    ''' These control arrays have no initializer, so they are Nothing until assigned.
    ''' </summary>
    Private ControlsEnabledWhileConnected As Control()
    Private ControlsDisabledWhileConnected As Control()
    Private ControlsUntextedWhileUnconnected As Control()
    ''' <summary>
    ''' The three strings start as Nothing until assigned.
    ''' </summary>
    Private Untext As String
    Private OnText As String
    Private OffText As String


    ''' <summary>
    ''' Sizes are counted in 16-bit Modbus registers: a word takes one and a 32-bit long takes two.
    ''' That is why the long entries below sit two addresses apart, for example
    ''' IR_MACHINE_POSITION_X at 4 covers 4 and 5, and Y begins at 6.
    ''' </summary>
    Private Const WORD_REGISTER_SIZE As Integer = 1
    Private Const LONG_REGISTER_SIZE As Integer = 2
    ''' <summary>
    ''' 32 registers hold 64 bytes, so the 32-byte IR_GCODE_CMD field fits inside one run of this
    ''' length.
    ''' </summary>
    Private Const MAX_COUNTINOUS_REGISTERS As Integer = 32

    'Input Registers
    Private Const IR_MODBUS_INTERFACE_LEVEL              As Integer = 0       '1 word
    Private Const IR_FIRMWARE_VERSION                    As Integer = 1       '1 word
    ''' <summary>
    ''' Address 3 has no name here, so IR_MACHINE_POSITION_X starts at 4 rather than directly after
    ''' this word.
    ''' </summary>
    Private Const IR_SERIAL_NUMBER                       As Integer = 2       '1 word
    Private Const IR_MACHINE_POSITION_X                  As Integer = 4       '1 long
    Private Const IR_MACHINE_POSITION_Y                  As Integer = 6       '1 long
    Private Const IR_MACHINE_POSITION_Z                  As Integer = 8       '1 long
    ''' <summary>
    ''' Target positions cover six axes, X to C, in registers 10 to 21, while the machine positions
    ''' above cover only X, Y and Z.
    ''' </summary>
    Private Const IR_TARGET_POSITION_X                   As Integer = 10      '1 long
    Private Const IR_TARGET_POSITION_Y                   As Integer = 12      '1 long
    Private Const IR_TARGET_POSITION_Z                   As Integer = 14      '1 long
    Private Const IR_TARGET_POSITION_A                   As Integer = 16      '1 long
    Private Const IR_TARGET_POSITION_B                   As Integer = 18      '1 long
    Private Const IR_TARGET_POSITION_C                   As Integer = 20      '1 long
    ''' <summary>
    ''' Program positions run from 22 to 33. Addresses 34 to 45 have no name, so the working offsets
    ''' resume at 46.
    ''' </summary>
    Private Const IR_PROGRAM_POSITION_X                  As Integer = 22      '1 long
    Private Const IR_PROGRAM_POSITION_Y                  As Integer = 24      '1 long
    Private Const IR_PROGRAM_POSITION_Z                  As Integer = 26      '1 long
    Private Const IR_PROGRAM_POSITION_A                  As Integer = 28      '1 long
    Private Const IR_PROGRAM_POSITION_B                  As Integer = 30      '1 long
    Private Const IR_PROGRAM_POSITION_C                  As Integer = 32      '1 long
    Private Const IR_WORKING_OFFSET_X                    As Integer = 46      '1 long
    Private Const IR_WORKING_OFFSET_Y                    As Integer = 48      '1 long
    Private Const IR_WORKING_OFFSET_Z                    As Integer = 50      '1 long
    Private Const IR_WORKING_OFFSET_A                    As Integer = 52      '1 long
    Private Const IR_WORKING_OFFSET_B                    As Integer = 54      '1 long
    Private Const IR_WORKING_OFFSET_C                    As Integer = 56      '1 long
    ''' <summary>
    ''' Velocities occupy registers 58 to 69, ending just before the one-word state and alarm
    ''' fields.
    ''' </summary>
    Private Const IR_ACT_VELOCITY_X                      As Integer = 58      '1 long
    Private Const IR_ACT_VELOCITY_Y                      As Integer = 60      '1 long
    Private Const IR_ACT_VELOCITY_Z                      As Integer = 62      '1 long
    Private Const IR_ACT_VELOCITY_A                      As Integer = 64      '1 long
    Private Const IR_ACT_VELOCITY_B                      As Integer = 66      '1 long
    Private Const IR_ACT_VELOCITY_C                      As Integer = 68      '1 long
    Private Const IR_MAIN_CNC_STATE                     As Integer = 70      '1 word
    ''' <summary>
    ''' IR_CNC_STATES has no size note, but with the alarm code at 72 it can occupy only register
    ''' 71.
    ''' </summary>
    Private Const IR_CNC_STATES                         As Integer = 71
    Private Const IR_ALARM_CODE                         As Integer = 72      '1 word
    Private Const IR_ALARM_INFO_FIELD_A                 As Integer = 73      '1 word
    Private Const IR_ALARM_INFO_FIELD_B                 As Integer = 74      '1 word
    ''' <summary>
    ''' The G-code line takes two words, registers 75 and 76, which is why execution info sits at
    ''' 77.
    ''' </summary>
    Private Const IR_GCODE_LINE                         As Integer = 75      '2 words
    Private Const IR_EXECUTION_INFO                     As Integer = 77      '1 words
    ''' <summary>
    ''' As with IR_CNC_STATES, only register 78 lies between execution info and the start of shared
    ''' memory at 79.
    ''' </summary>
    Private Const IR_VIRTUAL_OUTPUTS                    As Integer = 78
    ''' <summary>
    ''' The shared memory slots are longs at odd addresses from 79 to 93, each spanning two
    ''' registers, so slot 8 ends at 94.
    ''' </summary>
    Private Const IR_SHARED_MEMORY_01                   As Integer = 79      '1 long
    Private Const IR_SHARED_MEMORY_02                   As Integer = 81      '1 long
    Private Const IR_SHARED_MEMORY_03                   As Integer = 83      '1 long
    Private Const IR_SHARED_MEMORY_04                   As Integer = 85      '1 long
    Private Const IR_SHARED_MEMORY_05                   As Integer = 87      '1 long
    Private Const IR_SHARED_MEMORY_06                   As Integer = 89      '1 long
    Private Const IR_SHARED_MEMORY_07                   As Integer = 91      '1 long
    Private Const IR_SHARED_MEMORY_08                   As Integer = 93      '1 long
    ''' <summary>
    ''' 32 bytes equal 16 registers, so this field spans registers 95 to 110.
    ''' </summary>
    Private Const IR_GCODE_CMD                          As Integer = 95      '32 bytes
    'Holding Registers
    Private Const HR_CUSTOM_ALARM_01                    As Integer = 0       '1 word
    ''' <summary>
    ''' Custom alarms take holding registers 0 to 7 and custom warnings take 8 to 15, one word each.
    ''' </summary>
    Private Const HR_CUSTOM_ALARM_02                    As Integer = 1       '1 word
    Private Const HR_CUSTOM_ALARM_03                    As Integer = 2       '1 word
    Private Const HR_CUSTOM_ALARM_04                    As Integer = 3       '1 word
    Private Const HR_CUSTOM_ALARM_05                    As Integer = 4       '1 word
    Private Const HR_CUSTOM_ALARM_06                    As Integer = 5       '1 word
    Private Const HR_CUSTOM_ALARM_07                    As Integer = 6       '1 word
    Private Const HR_CUSTOM_ALARM_08                    As Integer = 7       '1 word
    Private Const HR_CUSTOM_WARNING_01                  As Integer = 8       '1 word
    Private Const HR_CUSTOM_WARNING_02                  As Integer = 9       '1 word
    Private Const HR_CUSTOM_WARNING_03                  As Integer = 10      '1 word
    Private Const HR_CUSTOM_WARNING_04                  As Integer = 11      '1 word
    Private Const HR_CUSTOM_WARNING_05                  As Integer = 12      '1 word
    Private Const HR_CUSTOM_WARNING_06                  As Integer = 13      '1 word
    Private Const HR_CUSTOM_WARNING_07                  As Integer = 14      '1 word
    Private Const HR_CUSTOM_WARNING_08                  As Integer = 15      '1 word
    ''' <summary>
    ''' Address 16 has no name. The eight shared memory pairs start at 17 and end at 32; for
    ''' example, slot 2 at 19 uses registers 19 and 20.
    ''' </summary>
    Private Const HR_SHARED_MEMORY_01                   As Integer = 17      '2 words
    Private Const HR_SHARED_MEMORY_02                   As Integer = 19      '2 words
    Private Const HR_SHARED_MEMORY_03                   As Integer = 21      '2 words
    Private Const HR_SHARED_MEMORY_04                   As Integer = 23      '2 words
    Private Const HR_SHARED_MEMORY_05                   As Integer = 25      '2 words
    Private Const HR_SHARED_MEMORY_06                   As Integer = 27      '2 words
    Private Const HR_SHARED_MEMORY_07                   As Integer = 29      '2 words
    Private Const HR_SHARED_MEMORY_08                   As Integer = 31      '2 words
    ''' <summary>
    ''' Virtual inputs form one long, occupying registers 33 and 34.
    ''' </summary>
    Private Const HR_VIRTUAL_INPUTS                     As Integer = 33      '1 long


    ''' <summary>
    ''' Indexing a Dictionary with a key it does not hold throws KeyNotFoundException rather than
    ''' returning Nothing, so lookups here and in the maps below need keys that were actually added.
    ''' </summary>
    Private MainCNCStateDictionary As Dictionary(Of Integer, String)

    'Virtual outputs
    Private VirtualOutputsIndices As Dictionary(Of Integer, Label)

    'Custom Alarms
    Private CustomAlarmsIndices As Dictionary(Of Integer, Label)

    'Custom Warnings
    Private CustomWarningsIndices As Dictionary(Of Integer, Label)

    'Virtual Inputs
    Private VirtualInputsIndices As Dictionary(Of Integer, Label)

    'Custom Alarms and Warnings
    Private CustomAlarmRegisters As Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Like CustomAlarmRegisters, this maps Integer to Integer, and there are eight
    ''' HR_CUSTOM_WARNING addresses, 8 to 15, that such keys or values could cover.
    ''' </summary>
    Private CustomWarningRegisters As Dictionary(Of Integer, Integer)

    'Shared Memory
    Private SharedMemoryBoxIndices As Dictionary(Of Integer, TextBox)
    ''' <summary>
    ''' This pairs with SharedMemoryBoxIndices, whose values are TextBox controls rather than the
    ''' Label used by the other index maps, so shared memory is shown in editable boxes.
    ''' </summary>
    Private SharedMemoryRegisters As Dictionary(Of Integer, Integer)

End Class
