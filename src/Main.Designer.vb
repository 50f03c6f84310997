Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.components = New System.ComponentModel.Container()
        Me.UpdateTimer = New Timer(Me.components)
        Me.TabFolder = New TabControl With {.Location = New Point(8, 40), .Size = New Size(884, 530)}
        Me.TabPositions = New TabPage With {.Text = "Positions"}
        Me.TabStatus = New TabPage With {.Text = "Status"}
        Me.TabAlarms = New TabPage With {.Text = "Alarms"}
        Me.TabMemory = New TabPage With {.Text = "Memory"}
        Me.TabInputs = New TabPage With {.Text = "Inputs"}
        Me.TabPositionsPanel = New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 5}
        Me.PanelMachine = New Panel With {.Size = New Size(168, 190), .BorderStyle = BorderStyle.FixedSingle}
        Me.PanelTarget = New Panel With {.Size = New Size(168, 190), .BorderStyle = BorderStyle.FixedSingle}
        Me.PanelProgram = New Panel With {.Size = New Size(168, 190), .BorderStyle = BorderStyle.FixedSingle}
        Me.PanelOffset = New Panel With {.Size = New Size(168, 190), .BorderStyle = BorderStyle.FixedSingle}
        Me.PanelVelocity = New Panel With {.Size = New Size(168, 190), .BorderStyle = BorderStyle.FixedSingle}
        Me.Label54 = New Label With {.Text = "Machine", .Location = New Point(5, 5), .AutoSize = True}
        Me.Label2 = New Label With {.Text = "X", .Location = New Point(8, 32), .AutoSize = True}
        Me.MachinePositionX = New Label With {.Text = "***", .Location = New Point(30, 32), .AutoSize = True}
        Me.Label12 = New Label With {.Text = "mm", .Location = New Point(112, 32), .AutoSize = True}
        Me.Label4 = New Label With {.Text = "Y", .Location = New Point(8, 57), .AutoSize = True}
        Me.MachinePositionY = New Label With {.Text = "***", .Location = New Point(30, 57), .AutoSize = True}
        Me.Label14 = New Label With {.Text = "mm", .Location = New Point(112, 57), .AutoSize = True}
        Me.Label6 = New Label With {.Text = "Z", .Location = New Point(8, 82), .AutoSize = True}
        Me.MachinePositionZ = New Label With {.Text = "***", .Location = New Point(30, 82), .AutoSize = True}
        Me.Label16 = New Label With {.Text = "mm", .Location = New Point(112, 82), .AutoSize = True}
        Me.Label22 = New Label With {.Text = "Target", .Location = New Point(5, 5), .AutoSize = True}
        Me.Label21 = New Label With {.Text = "X", .Location = New Point(8, 32), .AutoSize = True}
        Me.TargetPositionX = New Label With {.Text = "***", .Location = New Point(30, 32), .AutoSize = True}
        Me.Label3 = New Label With {.Text = "mm", .Location = New Point(112, 32), .AutoSize = True}
        Me.Label19 = New Label With {.Text = "Y", .Location = New Point(8, 57), .AutoSize = True}
        Me.TargetPositionY = New Label With {.Text = "***", .Location = New Point(30, 57), .AutoSize = True}
        Me.Label7 = New Label With {.Text = "mm", .Location = New Point(112, 57), .AutoSize = True}
        Me.Label17 = New Label With {.Text = "Z", .Location = New Point(8, 82), .AutoSize = True}
        Me.TargetPositionZ = New Label With {.Text = "***", .Location = New Point(30, 82), .AutoSize = True}
        Me.Label9 = New Label With {.Text = "mm", .Location = New Point(112, 82), .AutoSize = True}
        Me.Label15 = New Label With {.Text = "A", .Location = New Point(8, 107), .AutoSize = True}
        Me.TargetPositionA = New Label With {.Text = "***", .Location = New Point(30, 107), .AutoSize = True}
        Me.Label18 = New Label With {.Text = "deg", .Location = New Point(112, 107), .AutoSize = True}
        Me.Label13 = New Label With {.Text = "B", .Location = New Point(8, 132), .AutoSize = True}
        Me.TargetPositionB = New Label With {.Text = "***", .Location = New Point(30, 132), .AutoSize = True}
        Me.Label20 = New Label With {.Text = "deg", .Location = New Point(112, 132), .AutoSize = True}
        Me.Label11 = New Label With {.Text = "C", .Location = New Point(8, 157), .AutoSize = True}
        Me.TargetPositionC = New Label With {.Text = "***", .Location = New Point(30, 157), .AutoSize = True}
        Me.Label23 = New Label With {.Text = "deg", .Location = New Point(112, 157), .AutoSize = True}
        Me.Label45 = New Label With {.Text = "Program", .Location = New Point(5, 5), .AutoSize = True}
        Me.Label44 = New Label With {.Text = "X", .Location = New Point(8, 32), .AutoSize = True}
        Me.ProgramPositionX = New Label With {.Text = "***", .Location = New Point(30, 32), .AutoSize = True}
        Me.Label32 = New Label With {.Text = "mm", .Location = New Point(112, 32), .AutoSize = True}
        Me.Label42 = New Label With {.Text = "Y", .Location = New Point(8, 57), .AutoSize = True}
        Me.ProgramPositionY = New Label With {.Text = "***", .Location = New Point(30, 57), .AutoSize = True}
        Me.Label31 = New Label With {.Text = "mm", .Location = New Point(112, 57), .AutoSize = True}
        Me.Label40 = New Label With {.Text = "Z", .Location = New Point(8, 82), .AutoSize = True}
        Me.ProgramPositionZ = New Label With {.Text = "***", .Location = New Point(30, 82), .AutoSize = True}
        Me.Label30 = New Label With {.Text = "mm", .Location = New Point(112, 82), .AutoSize = True}
        Me.Label38 = New Label With {.Text = "A", .Location = New Point(8, 107), .AutoSize = True}
        Me.ProgramPositionA = New Label With {.Text = "***", .Location = New Point(30, 107), .AutoSize = True}
        Me.Label29 = New Label With {.Text = "deg", .Location = New Point(112, 107), .AutoSize = True}
        Me.Label36 = New Label With {.Text = "B", .Location = New Point(8, 132), .AutoSize = True}
        Me.ProgramPositionB = New Label With {.Text = "***", .Location = New Point(30, 132), .AutoSize = True}
        Me.Label28 = New Label With {.Text = "deg", .Location = New Point(112, 132), .AutoSize = True}
        Me.Label34 = New Label With {.Text = "C", .Location = New Point(8, 157), .AutoSize = True}
        Me.ProgramPositionC = New Label With {.Text = "***", .Location = New Point(30, 157), .AutoSize = True}
        Me.Label27 = New Label With {.Text = "deg", .Location = New Point(112, 157), .AutoSize = True}
        Me.Label56 = New Label With {.Text = "Working offset", .Location = New Point(5, 5), .AutoSize = True}
        Me.Label77 = New Label With {.Text = "X", .Location = New Point(8, 32), .AutoSize = True}
        Me.WorkingOffsetX = New Label With {.Text = "***", .Location = New Point(30, 32), .AutoSize = True}
        Me.Label65 = New Label With {.Text = "mm", .Location = New Point(112, 32), .AutoSize = True}
        Me.Label75 = New Label With {.Text = "Y", .Location = New Point(8, 57), .AutoSize = True}
        Me.WorkingOffsetY = New Label With {.Text = "***", .Location = New Point(30, 57), .AutoSize = True}
        Me.Label64 = New Label With {.Text = "mm", .Location = New Point(112, 57), .AutoSize = True}
        Me.Label73 = New Label With {.Text = "Z", .Location = New Point(8, 82), .AutoSize = True}
        Me.WorkingOffsetZ = New Label With {.Text = "***", .Location = New Point(30, 82), .AutoSize = True}
        Me.Label63 = New Label With {.Text = "mm", .Location = New Point(112, 82), .AutoSize = True}
        Me.Label71 = New Label With {.Text = "A", .Location = New Point(8, 107), .AutoSize = True}
        Me.WorkingOffsetA = New Label With {.Text = "***", .Location = New Point(30, 107), .AutoSize = True}
        Me.Label62 = New Label With {.Text = "deg", .Location = New Point(112, 107), .AutoSize = True}
        Me.Label69 = New Label With {.Text = "B", .Location = New Point(8, 132), .AutoSize = True}
        Me.WorkingOffsetB = New Label With {.Text = "***", .Location = New Point(30, 132), .AutoSize = True}
        Me.Label61 = New Label With {.Text = "deg", .Location = New Point(112, 132), .AutoSize = True}
        Me.Label67 = New Label With {.Text = "C", .Location = New Point(8, 157), .AutoSize = True}
        Me.WorkingOffsetC = New Label With {.Text = "***", .Location = New Point(30, 157), .AutoSize = True}
        Me.Label60 = New Label With {.Text = "deg", .Location = New Point(112, 157), .AutoSize = True}
        Me.Label59 = New Label With {.Text = "Velocity", .Location = New Point(5, 5), .AutoSize = True}
        Me.Label55 = New Label With {.Text = "X", .Location = New Point(8, 32), .AutoSize = True}
        Me.ActVelocityX = New Label With {.Text = "***", .Location = New Point(30, 32), .AutoSize = True}
        Me.Label25 = New Label With {.Text = "mm/min", .Location = New Point(112, 32), .AutoSize = True}
        Me.Label51 = New Label With {.Text = "Y", .Location = New Point(8, 57), .AutoSize = True}
        Me.ActVelocityY = New Label With {.Text = "***", .Location = New Point(30, 57), .AutoSize = True}
        Me.Label24 = New Label With {.Text = "mm/min", .Location = New Point(112, 57), .AutoSize = True}
        Me.Label47 = New Label With {.Text = "Z", .Location = New Point(8, 82), .AutoSize = True}
        Me.ActVelocityZ = New Label With {.Text = "***", .Location = New Point(30, 82), .AutoSize = True}
        Me.Label10 = New Label With {.Text = "mm/min", .Location = New Point(112, 82), .AutoSize = True}
        Me.Label41 = New Label With {.Text = "A", .Location = New Point(8, 107), .AutoSize = True}
        Me.ActVelocityA = New Label With {.Text = "***", .Location = New Point(30, 107), .AutoSize = True}
        Me.Label8 = New Label With {.Text = "deg/min", .Location = New Point(112, 107), .AutoSize = True}
        Me.Label37 = New Label With {.Text = "B", .Location = New Point(8, 132), .AutoSize = True}
        Me.ActVelocityB = New Label With {.Text = "***", .Location = New Point(30, 132), .AutoSize = True}
        Me.Label5 = New Label With {.Text = "deg/min", .Location = New Point(112, 132), .AutoSize = True}
        Me.Label33 = New Label With {.Text = "C", .Location = New Point(8, 157), .AutoSize = True}
        Me.ActVelocityC = New Label With {.Text = "***", .Location = New Point(30, 157), .AutoSize = True}
        Me.Label1 = New Label With {.Text = "deg/min", .Location = New Point(112, 157), .AutoSize = True}
        Me.GroupBoxFirmware = New GroupBox With {.Text = "Firmware", .Location = New Point(10, 10), .Size = New Size(280, 125)}
        Me.GroupBoxMainState = New GroupBox With {.Text = "Main state", .Location = New Point(300, 10), .Size = New Size(280, 125)}
        Me.GroupBoxAlarm = New GroupBox With {.Text = "Alarm", .Location = New Point(590, 10), .Size = New Size(280, 125)}
        Me.GroupBoxGCode = New GroupBox With {.Text = "G-code", .Location = New Point(10, 145), .Size = New Size(280, 80)}
        Me.GroupBoxOther = New GroupBox With {.Text = "Other", .Location = New Point(300, 145), .Size = New Size(280, 80)}
        Me.GroupBoxOutputs = New GroupBox With {.Text = "Virtual outputs", .Location = New Point(10, 235), .Size = New Size(280, 245)}
        Me.GroupBoxParameters = New GroupBox With {.Text = "Shared memory", .Location = New Point(300, 235), .Size = New Size(570, 245)}
        Me.Label116 = New Label With {.Text = "Interface level", .Location = New Point(10, 22), .AutoSize = True}
        Me.ModbusInterfaceLevel = New Label With {.Text = "***", .Location = New Point(120, 22), .AutoSize = True}
        Me.Label114 = New Label With {.Text = "Firmware version", .Location = New Point(10, 45), .AutoSize = True}
        Me.FirmwareVersion = New Label With {.Text = "***", .Location = New Point(120, 45), .AutoSize = True}
        Me.Label110 = New Label With {.Text = "Firmware release", .Location = New Point(10, 68), .AutoSize = True}
        Me.FirmwareRelease = New Label With {.Text = "***", .Location = New Point(120, 68), .AutoSize = True}
        Me.Label100 = New Label With {.Text = "Serial number", .Location = New Point(10, 91), .AutoSize = True}
        Me.SerialNumber = New Label With {.Text = "***", .Location = New Point(120, 91), .AutoSize = True}
        Me.Label118 = New Label With {.Text = "State", .Location = New Point(10, 22), .AutoSize = True}
        Me.MainCNCState = New Label With {.Text = "***", .Location = New Point(120, 22), .AutoSize = True}
        Me.Label132 = New Label With {.Text = "Description", .Location = New Point(10, 45), .AutoSize = True}
        Me.MainCNCStateDescription = New Label With {.Text = "***", .Location = New Point(120, 45), .AutoSize = True}
        Me.Label131 = New Label With {.Text = "CNC states", .Location = New Point(10, 68), .AutoSize = True}
        Me.CNCStates = New Label With {.Text = "***", .Location = New Point(120, 68), .AutoSize = True}
        Me.Label135 = New Label With {.Text = "Code", .Location = New Point(10, 22), .AutoSize = True}
        Me.AlarmCode = New Label With {.Text = "***", .Location = New Point(120, 22), .AutoSize = True}
        Me.Label134 = New Label With {.Text = "Field A", .Location = New Point(10, 45), .AutoSize = True}
        Me.AlarmFieldA = New Label With {.Text = "***", .Location = New Point(120, 45), .AutoSize = True}
        Me.Label133 = New Label With {.Text = "Field B", .Location = New Point(10, 68), .AutoSize = True}
        Me.AlarmFieldB = New Label With {.Text = "***", .Location = New Point(120, 68), .AutoSize = True}
        Me.Label106 = New Label With {.Text = "Line", .Location = New Point(10, 22), .AutoSize = True}
        Me.GCodeLine = New Label With {.Text = "***", .Location = New Point(120, 22), .AutoSize = True}
        Me.Label120 = New Label With {.Text = "Command", .Location = New Point(10, 45), .AutoSize = True}
        Me.GCodeCommand = New Label With {.Text = "***", .Location = New Point(120, 45), .AutoSize = True}
        Me.Label137 = New Label With {.Text = "Execution info", .Location = New Point(10, 22), .AutoSize = True}
        Me.ExecutionInfo = New Label With {.Text = "***", .Location = New Point(120, 22), .AutoSize = True}
        Me.Label136 = New Label With {.Text = "(input register 77)", .Location = New Point(10, 45), .AutoSize = True}
        Me.Label154 = New Label With {.Text = "Output 1", .Location = New Point(10, 22), .AutoSize = True}
        Me.VirtualOutput1 = New Label With {.Text = "***", .Location = New Point(120, 22), .AutoSize = True}
        Me.Label155 = New Label With {.Text = "Output 2", .Location = New Point(10, 45), .AutoSize = True}
        Me.VirtualOutput2 = New Label With {.Text = "***", .Location = New Point(120, 45), .AutoSize = True}
        Me.Label156 = New Label With {.Text = "Output 3", .Location = New Point(10, 68), .AutoSize = True}
        Me.VirtualOutput3 = New Label With {.Text = "***", .Location = New Point(120, 68), .AutoSize = True}
        Me.Label157 = New Label With {.Text = "Output 4", .Location = New Point(10, 91), .AutoSize = True}
        Me.VirtualOutput4 = New Label With {.Text = "***", .Location = New Point(120, 91), .AutoSize = True}
        Me.Label158 = New Label With {.Text = "Output 5", .Location = New Point(10, 114), .AutoSize = True}
        Me.VirtualOutput5 = New Label With {.Text = "***", .Location = New Point(120, 114), .AutoSize = True}
        Me.Label159 = New Label With {.Text = "Output 6", .Location = New Point(10, 137), .AutoSize = True}
        Me.VirtualOutput6 = New Label With {.Text = "***", .Location = New Point(120, 137), .AutoSize = True}
        Me.Label160 = New Label With {.Text = "Output 7", .Location = New Point(10, 160), .AutoSize = True}
        Me.VirtualOutput7 = New Label With {.Text = "***", .Location = New Point(120, 160), .AutoSize = True}
        Me.Label161 = New Label With {.Text = "Output 8", .Location = New Point(10, 183), .AutoSize = True}
        Me.VirtualOutput8 = New Label With {.Text = "***", .Location = New Point(120, 183), .AutoSize = True}
        Me.Label146 = New Label With {.Text = "Read from input registers 79-94", .Location = New Point(10, 22), .AutoSize = True}
        Me.Label138 = New Label With {.Text = "Memory 1", .Location = New Point(10, 45), .AutoSize = True}
        Me.SharedMemoryA = New Label With {.Text = "***", .Location = New Point(120, 45), .AutoSize = True}
        Me.Label123 = New Label With {.Text = "(input register 79)", .Location = New Point(240, 45), .AutoSize = True}
        Me.Label139 = New Label With {.Text = "Memory 2", .Location = New Point(10, 68), .AutoSize = True}
        Me.SharedMemoryB = New Label With {.Text = "***", .Location = New Point(120, 68), .AutoSize = True}
        Me.Label124 = New Label With {.Text = "(input register 81)", .Location = New Point(240, 68), .AutoSize = True}
        Me.Label140 = New Label With {.Text = "Memory 3", .Location = New Point(10, 91), .AutoSize = True}
        Me.SharedMemoryC = New Label With {.Text = "***", .Location = New Point(120, 91), .AutoSize = True}
        Me.Label125 = New Label With {.Text = "(input register 83)", .Location = New Point(240, 91), .AutoSize = True}
        Me.Label141 = New Label With {.Text = "Memory 4", .Location = New Point(10, 114), .AutoSize = True}
        Me.SharedMemoryD = New Label With {.Text = "***", .Location = New Point(120, 114), .AutoSize = True}
        Me.Label126 = New Label With {.Text = "(input register 85)", .Location = New Point(240, 114), .AutoSize = True}
        Me.Label142 = New Label With {.Text = "Memory 5", .Location = New Point(10, 137), .AutoSize = True}
        Me.SharedMemoryE = New Label With {.Text = "***", .Location = New Point(120, 137), .AutoSize = True}
        Me.Label127 = New Label With {.Text = "(input register 87)", .Location = New Point(240, 137), .AutoSize = True}
        Me.Label143 = New Label With {.Text = "Memory 6", .Location = New Point(10, 160), .AutoSize = True}
        Me.SharedMemoryF = New Label With {.Text = "***", .Location = New Point(120, 160), .AutoSize = True}
        Me.Label128 = New Label With {.Text = "(input register 89)", .Location = New Point(240, 160), .AutoSize = True}
        Me.Label144 = New Label With {.Text = "Memory 7", .Location = New Point(10, 183), .AutoSize = True}
        Me.SharedMemoryH = New Label With {.Text = "***", .Location = New Point(120, 183), .AutoSize = True}
        Me.Label129 = New Label With {.Text = "(input register 91)", .Location = New Point(240, 183), .AutoSize = True}
        Me.Label145 = New Label With {.Text = "Memory 8", .Location = New Point(10, 206), .AutoSize = True}
        Me.SharedMemoryI = New Label With {.Text = "***", .Location = New Point(120, 206), .AutoSize = True}
        Me.Label130 = New Label With {.Text = "(input register 93)", .Location = New Point(240, 206), .AutoSize = True}
        Me.Label86 = New Label With {.Text = "Custom alarms (holding registers 0-7) and custom warnings (8-15)", .Location = New Point(10, 12), .AutoSize = True}
        Me.Label58 = New Label With {.Text = "Alarm 1", .Location = New Point(10, 45), .AutoSize = True}
        Me.CustomAlarm1 = New Label With {.Text = "***", .Location = New Point(90, 45), .AutoSize = True}
        Me.CustomAlarmOn1 = New Button With {.Text = "On", .Location = New Point(140, 40), .Tag = 1}
        Me.CustomAlarmOff1 = New Button With {.Text = "Off", .Location = New Point(220, 40), .Tag = 1}
        Me.Label68 = New Label With {.Text = "Alarm 2", .Location = New Point(10, 75), .AutoSize = True}
        Me.CustomAlarm2 = New Label With {.Text = "***", .Location = New Point(90, 75), .AutoSize = True}
        Me.CustomAlarmOn2 = New Button With {.Text = "On", .Location = New Point(140, 70), .Tag = 2}
        Me.CustomAlarmOff2 = New Button With {.Text = "Off", .Location = New Point(220, 70), .Tag = 2}
        Me.Label74 = New Label With {.Text = "Alarm 3", .Location = New Point(10, 105), .AutoSize = True}
        Me.CustomAlarm3 = New Label With {.Text = "***", .Location = New Point(90, 105), .AutoSize = True}
        Me.CustomAlarmOn3 = New Button With {.Text = "On", .Location = New Point(140, 100), .Tag = 3}
        Me.CustomAlarmOff3 = New Button With {.Text = "Off", .Location = New Point(220, 100), .Tag = 3}
        Me.Label70 = New Label With {.Text = "Alarm 4", .Location = New Point(10, 135), .AutoSize = True}
        Me.CustomAlarm4 = New Label With {.Text = "***", .Location = New Point(90, 135), .AutoSize = True}
        Me.CustomAlarmOn4 = New Button With {.Text = "On", .Location = New Point(140, 130), .Tag = 4}
        Me.CustomAlarmOff4 = New Button With {.Text = "Off", .Location = New Point(220, 130), .Tag = 4}
        Me.Label84 = New Label With {.Text = "Alarm 5", .Location = New Point(10, 165), .AutoSize = True}
        Me.CustomAlarm5 = New Label With {.Text = "***", .Location = New Point(90, 165), .AutoSize = True}
        Me.CustomAlarmOn5 = New Button With {.Text = "On", .Location = New Point(140, 160), .Tag = 5}
        Me.CustomAlarmOff5 = New Button With {.Text = "Off", .Location = New Point(220, 160), .Tag = 5}
        Me.Label82 = New Label With {.Text = "Alarm 6", .Location = New Point(10, 195), .AutoSize = True}
        Me.CustomAlarm6 = New Label With {.Text = "***", .Location = New Point(90, 195), .AutoSize = True}
        Me.CustomAlarmOn6 = New Button With {.Text = "On", .Location = New Point(140, 190), .Tag = 6}
        Me.CustomAlarmOff6 = New Button With {.Text = "Off", .Location = New Point(220, 190), .Tag = 6}
        Me.Label80 = New Label With {.Text = "Alarm 7", .Location = New Point(10, 225), .AutoSize = True}
        Me.CustomAlarm7 = New Label With {.Text = "***", .Location = New Point(90, 225), .AutoSize = True}
        Me.CustomAlarmOn7 = New Button With {.Text = "On", .Location = New Point(140, 220), .Tag = 7}
        Me.CustomAlarmOff7 = New Button With {.Text = "Off", .Location = New Point(220, 220), .Tag = 7}
        Me.Label78 = New Label With {.Text = "Alarm 8", .Location = New Point(10, 255), .AutoSize = True}
        Me.CustomAlarm8 = New Label With {.Text = "***", .Location = New Point(90, 255), .AutoSize = True}
        Me.CustomAlarmOn8 = New Button With {.Text = "On", .Location = New Point(140, 250), .Tag = 8}
        Me.CustomAlarmOff8 = New Button With {.Text = "Off", .Location = New Point(220, 250), .Tag = 8}
        Me.CustomAlarmOnAll = New Button With {.Text = "All on", .Location = New Point(140, 290)}
        Me.CustomAlarmOffAll = New Button With {.Text = "All off", .Location = New Point(220, 290)}
        Me.Label95 = New Label With {.Text = "Warning 1", .Location = New Point(420, 45), .AutoSize = True}
        Me.CustomWarning1 = New Label With {.Text = "***", .Location = New Point(500, 45), .AutoSize = True}
        Me.CustomWarningOn1 = New Button With {.Text = "On", .Location = New Point(550, 40), .Tag = 1}
        Me.CustomWarningOff1 = New Button With {.Text = "Off", .Location = New Point(630, 40), .Tag = 1}
        Me.Label93 = New Label With {.Text = "Warning 2", .Location = New Point(420, 75), .AutoSize = True}
        Me.CustomWarning2 = New Label With {.Text = "***", .Location = New Point(500, 75), .AutoSize = True}
        Me.CustomWarningOn2 = New Button With {.Text = "On", .Location = New Point(550, 70), .Tag = 2}
        Me.CustomWarningOff2 = New Button With {.Text = "Off", .Location = New Point(630, 70), .Tag = 2}
        Me.Label91 = New Label With {.Text = "Warning 3", .Location = New Point(420, 105), .AutoSize = True}
        Me.CustomWarning3 = New Label With {.Text = "***", .Location = New Point(500, 105), .AutoSize = True}
        Me.CustomWarningOn3 = New Button With {.Text = "On", .Location = New Point(550, 100), .Tag = 3}
        Me.CustomWarningOff3 = New Button With {.Text = "Off", .Location = New Point(630, 100), .Tag = 3}
        Me.Label89 = New Label With {.Text = "Warning 4", .Location = New Point(420, 135), .AutoSize = True}
        Me.CustomWarning4 = New Label With {.Text = "***", .Location = New Point(500, 135), .AutoSize = True}
        Me.CustomWarningOn4 = New Button With {.Text = "On", .Location = New Point(550, 130), .Tag = 4}
        Me.CustomWarningOff4 = New Button With {.Text = "Off", .Location = New Point(630, 130), .Tag = 4}
        Me.Label87 = New Label With {.Text = "Warning 5", .Location = New Point(420, 165), .AutoSize = True}
        Me.CustomWarning5 = New Label With {.Text = "***", .Location = New Point(500, 165), .AutoSize = True}
        Me.CustomWarningOn5 = New Button With {.Text = "On", .Location = New Point(550, 160), .Tag = 5}
        Me.CustomWarningOff5 = New Button With {.Text = "Off", .Location = New Point(630, 160), .Tag = 5}
        Me.Label83 = New Label With {.Text = "Warning 6", .Location = New Point(420, 195), .AutoSize = True}
        Me.CustomWarning6 = New Label With {.Text = "***", .Location = New Point(500, 195), .AutoSize = True}
        Me.CustomWarningOn6 = New Button With {.Text = "On", .Location = New Point(550, 190), .Tag = 6}
        Me.CustomWarningOff6 = New Button With {.Text = "Off", .Location = New Point(630, 190), .Tag = 6}
        Me.Label79 = New Label With {.Text = "Warning 7", .Location = New Point(420, 225), .AutoSize = True}
        Me.CustomWarning7 = New Label With {.Text = "***", .Location = New Point(500, 225), .AutoSize = True}
        Me.CustomWarningOn7 = New Button With {.Text = "On", .Location = New Point(550, 220), .Tag = 7}
        Me.CustomWarningOff7 = New Button With {.Text = "Off", .Location = New Point(630, 220), .Tag = 7}
        Me.Label72 = New Label With {.Text = "Warning 8", .Location = New Point(420, 255), .AutoSize = True}
        Me.CustomWarning8 = New Label With {.Text = "***", .Location = New Point(500, 255), .AutoSize = True}
        Me.CustomWarningOn8 = New Button With {.Text = "On", .Location = New Point(550, 250), .Tag = 8}
        Me.CustomWarningOff8 = New Button With {.Text = "Off", .Location = New Point(630, 250), .Tag = 8}
        Me.CustomWarningOnAll = New Button With {.Text = "All on", .Location = New Point(550, 290)}
        Me.CustomWarningOffAll = New Button With {.Text = "All off", .Location = New Point(630, 290)}
        Me.Label66 = New Label With {.Text = "Shared memory (holding registers 17-32): value read, value to send", .Location = New Point(10, 12), .AutoSize = True}
        Me.Label81 = New Label With {.Text = "Memory 1", .Location = New Point(10, 45), .AutoSize = True}
        Me.SharedMemory1 = New Label With {.Text = "***", .Location = New Point(90, 45), .AutoSize = True}
        Me.SharedMemoryBox1 = New TextBox With {.Location = New Point(200, 41), .Width = 100}
        Me.SharedMemorySend1 = New Button With {.Text = "Send", .Location = New Point(310, 40), .Tag = 1}
        Me.Label85 = New Label With {.Text = "Memory 2", .Location = New Point(10, 75), .AutoSize = True}
        Me.SharedMemory2 = New Label With {.Text = "***", .Location = New Point(90, 75), .AutoSize = True}
        Me.SharedMemoryBox2 = New TextBox With {.Location = New Point(200, 71), .Width = 100}
        Me.SharedMemorySend2 = New Button With {.Text = "Send", .Location = New Point(310, 70), .Tag = 2}
        Me.Label94 = New Label With {.Text = "Memory 3", .Location = New Point(10, 105), .AutoSize = True}
        Me.SharedMemory3 = New Label With {.Text = "***", .Location = New Point(90, 105), .AutoSize = True}
        Me.SharedMemoryBox3 = New TextBox With {.Location = New Point(200, 101), .Width = 100}
        Me.SharedMemorySend3 = New Button With {.Text = "Send", .Location = New Point(310, 100), .Tag = 3}
        Me.Label90 = New Label With {.Text = "Memory 4", .Location = New Point(10, 135), .AutoSize = True}
        Me.SharedMemory4 = New Label With {.Text = "***", .Location = New Point(90, 135), .AutoSize = True}
        Me.SharedMemoryBox4 = New TextBox With {.Location = New Point(200, 131), .Width = 100}
        Me.SharedMemorySend4 = New Button With {.Text = "Send", .Location = New Point(310, 130), .Tag = 4}
        Me.Label103 = New Label With {.Text = "Memory 5", .Location = New Point(10, 165), .AutoSize = True}
        Me.SharedMemory5 = New Label With {.Text = "***", .Location = New Point(90, 165), .AutoSize = True}
        Me.SharedMemoryBox5 = New TextBox With {.Location = New Point(200, 161), .Width = 100}
        Me.SharedMemorySend5 = New Button With {.Text = "Send", .Location = New Point(310, 160), .Tag = 5}
        Me.Label101 = New Label With {.Text = "Memory 6", .Location = New Point(10, 195), .AutoSize = True}
        Me.SharedMemory6 = New Label With {.Text = "***", .Location = New Point(90, 195), .AutoSize = True}
        Me.SharedMemoryBox6 = New TextBox With {.Location = New Point(200, 191), .Width = 100}
        Me.SharedMemorySend6 = New Button With {.Text = "Send", .Location = New Point(310, 190), .Tag = 6}
        Me.Label99 = New Label With {.Text = "Memory 7", .Location = New Point(10, 225), .AutoSize = True}
        Me.SharedMemory7 = New Label With {.Text = "***", .Location = New Point(90, 225), .AutoSize = True}
        Me.SharedMemoryBox7 = New TextBox With {.Location = New Point(200, 221), .Width = 100}
        Me.SharedMemorySend7 = New Button With {.Text = "Send", .Location = New Point(310, 220), .Tag = 7}
        Me.Label97 = New Label With {.Text = "Memory 8", .Location = New Point(10, 255), .AutoSize = True}
        Me.SharedMemory8 = New Label With {.Text = "***", .Location = New Point(90, 255), .AutoSize = True}
        Me.SharedMemoryBox8 = New TextBox With {.Location = New Point(200, 251), .Width = 100}
        Me.SharedMemorySend8 = New Button With {.Text = "Send", .Location = New Point(310, 250), .Tag = 8}
        Me.SharedMemorySendAll = New Button With {.Text = "Send all", .Location = New Point(310, 290)}
        Me.StatusStripMemoryLabel = New Label With {.Text = "", .Location = New Point(10, 330), .AutoSize = True}
        Me.Label76 = New Label With {.Text = "Virtual inputs (holding register 33)", .Location = New Point(10, 12), .AutoSize = True}
        Me.Label113 = New Label With {.Text = "Input 1", .Location = New Point(10, 45), .AutoSize = True}
        Me.Input1 = New Label With {.Text = "***", .Location = New Point(90, 45), .AutoSize = True}
        Me.InputOn1 = New Button With {.Text = "On", .Location = New Point(140, 40), .Tag = 1}
        Me.InputOff1 = New Button With {.Text = "Off", .Location = New Point(220, 40), .Tag = 1}
        Me.Label111 = New Label With {.Text = "Input 2", .Location = New Point(10, 75), .AutoSize = True}
        Me.Input2 = New Label With {.Text = "***", .Location = New Point(90, 75), .AutoSize = True}
        Me.InputOn2 = New Button With {.Text = "On", .Location = New Point(140, 70), .Tag = 2}
        Me.InputOff2 = New Button With {.Text = "Off", .Location = New Point(220, 70), .Tag = 2}
        Me.Label109 = New Label With {.Text = "Input 3", .Location = New Point(10, 105), .AutoSize = True}
        Me.Input3 = New Label With {.Text = "***", .Location = New Point(90, 105), .AutoSize = True}
        Me.InputOn3 = New Button With {.Text = "On", .Location = New Point(140, 100), .Tag = 3}
        Me.InputOff3 = New Button With {.Text = "Off", .Location = New Point(220, 100), .Tag = 3}
        Me.Label107 = New Label With {.Text = "Input 4", .Location = New Point(10, 135), .AutoSize = True}
        Me.Input4 = New Label With {.Text = "***", .Location = New Point(90, 135), .AutoSize = True}
        Me.InputOn4 = New Button With {.Text = "On", .Location = New Point(140, 130), .Tag = 4}
        Me.InputOff4 = New Button With {.Text = "Off", .Location = New Point(220, 130), .Tag = 4}
        Me.Label105 = New Label With {.Text = "Input 5", .Location = New Point(10, 165), .AutoSize = True}
        Me.Input5 = New Label With {.Text = "***", .Location = New Point(90, 165), .AutoSize = True}
        Me.InputOn5 = New Button With {.Text = "On", .Location = New Point(140, 160), .Tag = 5}
        Me.InputOff5 = New Button With {.Text = "Off", .Location = New Point(220, 160), .Tag = 5}
        Me.Label102 = New Label With {.Text = "Input 6", .Location = New Point(10, 195), .AutoSize = True}
        Me.Input6 = New Label With {.Text = "***", .Location = New Point(90, 195), .AutoSize = True}
        Me.InputOn6 = New Button With {.Text = "On", .Location = New Point(140, 190), .Tag = 6}
        Me.InputOff6 = New Button With {.Text = "Off", .Location = New Point(220, 190), .Tag = 6}
        Me.Label98 = New Label With {.Text = "Input 7", .Location = New Point(10, 225), .AutoSize = True}
        Me.Input7 = New Label With {.Text = "***", .Location = New Point(90, 225), .AutoSize = True}
        Me.InputOn7 = New Button With {.Text = "On", .Location = New Point(140, 220), .Tag = 7}
        Me.InputOff7 = New Button With {.Text = "Off", .Location = New Point(220, 220), .Tag = 7}
        Me.Label92 = New Label With {.Text = "Input 8", .Location = New Point(10, 255), .AutoSize = True}
        Me.Input8 = New Label With {.Text = "***", .Location = New Point(90, 255), .AutoSize = True}
        Me.InputOn8 = New Button With {.Text = "On", .Location = New Point(140, 250), .Tag = 8}
        Me.InputOff8 = New Button With {.Text = "Off", .Location = New Point(220, 250), .Tag = 8}
        Me.Label121 = New Label With {.Text = "Input 9", .Location = New Point(420, 45), .AutoSize = True}
        Me.Input9 = New Label With {.Text = "***", .Location = New Point(500, 45), .AutoSize = True}
        Me.InputOn9 = New Button With {.Text = "On", .Location = New Point(550, 40), .Tag = 9}
        Me.InputOff9 = New Button With {.Text = "Off", .Location = New Point(630, 40), .Tag = 9}
        Me.Label119 = New Label With {.Text = "Input 10", .Location = New Point(420, 75), .AutoSize = True}
        Me.Input10 = New Label With {.Text = "***", .Location = New Point(500, 75), .AutoSize = True}
        Me.InputOn10 = New Button With {.Text = "On", .Location = New Point(550, 70), .Tag = 10}
        Me.InputOff10 = New Button With {.Text = "Off", .Location = New Point(630, 70), .Tag = 10}
        Me.Label117 = New Label With {.Text = "Input 11", .Location = New Point(420, 105), .AutoSize = True}
        Me.Input11 = New Label With {.Text = "***", .Location = New Point(500, 105), .AutoSize = True}
        Me.InputOn11 = New Button With {.Text = "On", .Location = New Point(550, 100), .Tag = 11}
        Me.InputOff11 = New Button With {.Text = "Off", .Location = New Point(630, 100), .Tag = 11}
        Me.Label115 = New Label With {.Text = "Input 12", .Location = New Point(420, 135), .AutoSize = True}
        Me.Input12 = New Label With {.Text = "***", .Location = New Point(500, 135), .AutoSize = True}
        Me.InputOn12 = New Button With {.Text = "On", .Location = New Point(550, 130), .Tag = 12}
        Me.InputOff12 = New Button With {.Text = "Off", .Location = New Point(630, 130), .Tag = 12}
        Me.Label112 = New Label With {.Text = "Input 13", .Location = New Point(420, 165), .AutoSize = True}
        Me.Input13 = New Label With {.Text = "***", .Location = New Point(500, 165), .AutoSize = True}
        Me.InputOn13 = New Button With {.Text = "On", .Location = New Point(550, 160), .Tag = 13}
        Me.InputOff13 = New Button With {.Text = "Off", .Location = New Point(630, 160), .Tag = 13}
        Me.Label108 = New Label With {.Text = "Input 14", .Location = New Point(420, 195), .AutoSize = True}
        Me.Input14 = New Label With {.Text = "***", .Location = New Point(500, 195), .AutoSize = True}
        Me.InputOn14 = New Button With {.Text = "On", .Location = New Point(550, 190), .Tag = 14}
        Me.InputOff14 = New Button With {.Text = "Off", .Location = New Point(630, 190), .Tag = 14}
        Me.Label104 = New Label With {.Text = "Input 15", .Location = New Point(420, 225), .AutoSize = True}
        Me.Input15 = New Label With {.Text = "***", .Location = New Point(500, 225), .AutoSize = True}
        Me.InputOn15 = New Button With {.Text = "On", .Location = New Point(550, 220), .Tag = 15}
        Me.InputOff15 = New Button With {.Text = "Off", .Location = New Point(630, 220), .Tag = 15}
        Me.Label96 = New Label With {.Text = "Input 16", .Location = New Point(420, 255), .AutoSize = True}
        Me.Input16 = New Label With {.Text = "***", .Location = New Point(500, 255), .AutoSize = True}
        Me.InputOn16 = New Button With {.Text = "On", .Location = New Point(550, 250), .Tag = 16}
        Me.InputOff16 = New Button With {.Text = "Off", .Location = New Point(630, 250), .Tag = 16}
        Me.InputOnAll = New Button With {.Text = "All on", .Location = New Point(140, 290)}
        Me.InputOffAll = New Button With {.Text = "All off", .Location = New Point(220, 290)}
        Me.IPAddressLabel = New Label With {.Text = "IP address", .Location = New Point(10, 13), .AutoSize = True}
        Me.IPAddress = New TextBox With {.Location = New Point(75, 10), .Width = 110}
        Me.PortLabel = New Label With {.Text = "Port", .Location = New Point(195, 13), .AutoSize = True}
        Me.Port = New TextBox With {.Location = New Point(228, 10), .Width = 50}
        Me.Connect = New Button With {.Text = "Connect", .Location = New Point(290, 8)}
        Me.Disconnect = New Button With {.Text = "Disconnect", .Location = New Point(370, 8)}
        Me.Options = New Button With {.Text = "Options", .Location = New Point(450, 8)}
        Me.ToolStripStatusLabel1 = New ToolStripStatusLabel With {.Text = "Not Connected"}
        Me.StatusStripMain = New StatusStrip
        Me.PanelMachine.Controls.AddRange(New Control() {Me.Label54, Me.Label2, Me.MachinePositionX, Me.Label12, Me.Label4, Me.MachinePositionY, Me.Label14, Me.Label6, Me.MachinePositionZ, Me.Label16})
        Me.PanelTarget.Controls.AddRange(New Control() {Me.Label22, Me.Label21, Me.TargetPositionX, Me.Label3, Me.Label19, Me.TargetPositionY, Me.Label7, Me.Label17, Me.TargetPositionZ, Me.Label9, Me.Label15, Me.TargetPositionA, Me.Label18, Me.Label13, Me.TargetPositionB, Me.Label20, Me.Label11, Me.TargetPositionC, Me.Label23})
        Me.PanelProgram.Controls.AddRange(New Control() {Me.Label45, Me.Label44, Me.ProgramPositionX, Me.Label32, Me.Label42, Me.ProgramPositionY, Me.Label31, Me.Label40, Me.ProgramPositionZ, Me.Label30, Me.Label38, Me.ProgramPositionA, Me.Label29, Me.Label36, Me.ProgramPositionB, Me.Label28, Me.Label34, Me.ProgramPositionC, Me.Label27})
        Me.PanelOffset.Controls.AddRange(New Control() {Me.Label56, Me.Label77, Me.WorkingOffsetX, Me.Label65, Me.Label75, Me.WorkingOffsetY, Me.Label64, Me.Label73, Me.WorkingOffsetZ, Me.Label63, Me.Label71, Me.WorkingOffsetA, Me.Label62, Me.Label69, Me.WorkingOffsetB, Me.Label61, Me.Label67, Me.WorkingOffsetC, Me.Label60})
        Me.PanelVelocity.Controls.AddRange(New Control() {Me.Label59, Me.Label55, Me.ActVelocityX, Me.Label25, Me.Label51, Me.ActVelocityY, Me.Label24, Me.Label47, Me.ActVelocityZ, Me.Label10, Me.Label41, Me.ActVelocityA, Me.Label8, Me.Label37, Me.ActVelocityB, Me.Label5, Me.Label33, Me.ActVelocityC, Me.Label1})
        Me.TabPositionsPanel.Controls.AddRange(New Control() {Me.PanelMachine, Me.PanelTarget, Me.PanelProgram, Me.PanelOffset, Me.PanelVelocity})
        Me.TabPositions.Controls.AddRange(New Control() {Me.TabPositionsPanel})
        Me.GroupBoxFirmware.Controls.AddRange(New Control() {Me.Label116, Me.ModbusInterfaceLevel, Me.Label114, Me.FirmwareVersion, Me.Label110, Me.FirmwareRelease, Me.Label100, Me.SerialNumber})
        Me.GroupBoxMainState.Controls.AddRange(New Control() {Me.Label118, Me.MainCNCState, Me.Label132, Me.MainCNCStateDescription, Me.Label131, Me.CNCStates})
        Me.GroupBoxAlarm.Controls.AddRange(New Control() {Me.Label135, Me.AlarmCode, Me.Label134, Me.AlarmFieldA, Me.Label133, Me.AlarmFieldB})
        Me.GroupBoxGCode.Controls.AddRange(New Control() {Me.Label106, Me.GCodeLine, Me.Label120, Me.GCodeCommand})
        Me.GroupBoxOther.Controls.AddRange(New Control() {Me.Label137, Me.ExecutionInfo, Me.Label136})
        Me.GroupBoxOutputs.Controls.AddRange(New Control() {Me.Label154, Me.VirtualOutput1, Me.Label155, Me.VirtualOutput2, Me.Label156, Me.VirtualOutput3, Me.Label157, Me.VirtualOutput4, Me.Label158, Me.VirtualOutput5, Me.Label159, Me.VirtualOutput6, Me.Label160, Me.VirtualOutput7, Me.Label161, Me.VirtualOutput8})
        Me.GroupBoxParameters.Controls.AddRange(New Control() {Me.Label146, Me.Label138, Me.SharedMemoryA, Me.Label123, Me.Label139, Me.SharedMemoryB, Me.Label124, Me.Label140, Me.SharedMemoryC, Me.Label125, Me.Label141, Me.SharedMemoryD, Me.Label126, Me.Label142, Me.SharedMemoryE, Me.Label127, Me.Label143, Me.SharedMemoryF, Me.Label128, Me.Label144, Me.SharedMemoryH, Me.Label129, Me.Label145, Me.SharedMemoryI, Me.Label130})
        Me.TabStatus.Controls.AddRange(New Control() {Me.GroupBoxFirmware, Me.GroupBoxMainState, Me.GroupBoxAlarm, Me.GroupBoxGCode, Me.GroupBoxOther, Me.GroupBoxOutputs, Me.GroupBoxParameters})
        Me.TabAlarms.Controls.AddRange(New Control() {Me.Label86, Me.Label58, Me.CustomAlarm1, Me.CustomAlarmOn1, Me.CustomAlarmOff1, Me.Label68, Me.CustomAlarm2, Me.CustomAlarmOn2, Me.CustomAlarmOff2, Me.Label74, Me.CustomAlarm3, Me.CustomAlarmOn3, Me.CustomAlarmOff3, Me.Label70, Me.CustomAlarm4, Me.CustomAlarmOn4, Me.CustomAlarmOff4, Me.Label84, Me.CustomAlarm5, Me.CustomAlarmOn5, Me.CustomAlarmOff5, Me.Label82, Me.CustomAlarm6, Me.CustomAlarmOn6, Me.CustomAlarmOff6, Me.Label80, Me.CustomAlarm7, Me.CustomAlarmOn7, Me.CustomAlarmOff7, Me.Label78, Me.CustomAlarm8, Me.CustomAlarmOn8, Me.CustomAlarmOff8, Me.CustomAlarmOnAll, Me.CustomAlarmOffAll, Me.Label95, Me.CustomWarning1, Me.CustomWarningOn1, Me.CustomWarningOff1, Me.Label93, Me.CustomWarning2, Me.CustomWarningOn2, Me.CustomWarningOff2, Me.Label91, Me.CustomWarning3, Me.CustomWarningOn3, Me.CustomWarningOff3, Me.Label89, Me.CustomWarning4, Me.CustomWarningOn4, Me.CustomWarningOff4, Me.Label87, Me.CustomWarning5, Me.CustomWarningOn5, Me.CustomWarningOff5, Me.Label83, Me.CustomWarning6, Me.CustomWarningOn6, Me.CustomWarningOff6, Me.Label79, Me.CustomWarning7, Me.CustomWarningOn7, Me.CustomWarningOff7, Me.Label72, Me.CustomWarning8, Me.CustomWarningOn8, Me.CustomWarningOff8, Me.CustomWarningOnAll, Me.CustomWarningOffAll})
        Me.TabMemory.Controls.AddRange(New Control() {Me.Label66, Me.Label81, Me.SharedMemory1, Me.SharedMemoryBox1, Me.SharedMemorySend1, Me.Label85, Me.SharedMemory2, Me.SharedMemoryBox2, Me.SharedMemorySend2, Me.Label94, Me.SharedMemory3, Me.SharedMemoryBox3, Me.SharedMemorySend3, Me.Label90, Me.SharedMemory4, Me.SharedMemoryBox4, Me.SharedMemorySend4, Me.Label103, Me.SharedMemory5, Me.SharedMemoryBox5, Me.SharedMemorySend5, Me.Label101, Me.SharedMemory6, Me.SharedMemoryBox6, Me.SharedMemorySend6, Me.Label99, Me.SharedMemory7, Me.SharedMemoryBox7, Me.SharedMemorySend7, Me.Label97, Me.SharedMemory8, Me.SharedMemoryBox8, Me.SharedMemorySend8, Me.SharedMemorySendAll, Me.StatusStripMemoryLabel})
        Me.TabInputs.Controls.AddRange(New Control() {Me.Label76, Me.Label113, Me.Input1, Me.InputOn1, Me.InputOff1, Me.Label111, Me.Input2, Me.InputOn2, Me.InputOff2, Me.Label109, Me.Input3, Me.InputOn3, Me.InputOff3, Me.Label107, Me.Input4, Me.InputOn4, Me.InputOff4, Me.Label105, Me.Input5, Me.InputOn5, Me.InputOff5, Me.Label102, Me.Input6, Me.InputOn6, Me.InputOff6, Me.Label98, Me.Input7, Me.InputOn7, Me.InputOff7, Me.Label92, Me.Input8, Me.InputOn8, Me.InputOff8, Me.Label121, Me.Input9, Me.InputOn9, Me.InputOff9, Me.Label119, Me.Input10, Me.InputOn10, Me.InputOff10, Me.Label117, Me.Input11, Me.InputOn11, Me.InputOff11, Me.Label115, Me.Input12, Me.InputOn12, Me.InputOff12, Me.Label112, Me.Input13, Me.InputOn13, Me.InputOff13, Me.Label108, Me.Input14, Me.InputOn14, Me.InputOff14, Me.Label104, Me.Input15, Me.InputOn15, Me.InputOff15, Me.Label96, Me.Input16, Me.InputOn16, Me.InputOff16, Me.InputOnAll, Me.InputOffAll})
        Me.TabFolder.Controls.AddRange(New Control() {Me.TabPositions, Me.TabStatus, Me.TabAlarms, Me.TabMemory, Me.TabInputs})
        Me.StatusStripMain.Items.Add(Me.ToolStripStatusLabel1)
        Me.Controls.AddRange(New Control() {Me.IPAddressLabel, Me.IPAddress, Me.PortLabel, Me.Port, Me.Connect, Me.Disconnect, Me.Options, Me.TabFolder, Me.StatusStripMain})
        Me.ClientSize = New Size(900, 600)
        Me.Text = "ModbusView"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UpdateTimer As Timer
    Friend WithEvents IPAddressLabel As Label
    Friend WithEvents IPAddress As TextBox
    Friend WithEvents Port As TextBox
    Friend WithEvents PortLabel As Label
    Friend WithEvents Connect As Button
    Friend WithEvents Disconnect As Button
    Friend WithEvents Options As Button
    Friend WithEvents StatusStripMain As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents TabMemory As TabPage
    Friend WithEvents TabAlarms As TabPage
    Friend WithEvents TabPositions As TabPage
    Friend WithEvents TabFolder As TabControl
    Friend WithEvents TabPositionsPanel As TableLayoutPanel
    Friend WithEvents PanelTarget As Panel
    Friend WithEvents Label23 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TargetPositionC As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TargetPositionB As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents TargetPositionA As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TargetPositionZ As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TargetPositionY As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents TargetPositionX As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents PanelMachine As Panel
    Friend WithEvents Label54 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents MachinePositionZ As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents MachinePositionY As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents MachinePositionX As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents PanelProgram As Panel
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents ProgramPositionC As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents ProgramPositionB As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents ProgramPositionA As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents ProgramPositionZ As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents ProgramPositionY As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents ProgramPositionX As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents PanelOffset As Panel
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents WorkingOffsetC As Label
    Friend WithEvents Label67 As Label
End Class
