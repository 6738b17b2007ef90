Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Map))
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuOverview = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuMap = New System.Windows.Forms.MenuItem
        Me.mnuLayout = New System.Windows.Forms.MenuItem
        Me.mnuAlarmLog = New System.Windows.Forms.MenuItem
        Me.menuItemViewEventLogHistory = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuSim = New System.Windows.Forms.MenuItem
        Me.mnuBeginSim = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1 = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1Alarm = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1AlarmSet = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1AlarmClear = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1Battery = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1BatteryLow = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1BatteryMid = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1BatteryHigh = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1Fault = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1FaultSet = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1FaultClear = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1GPS = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1GPSLoc1 = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1GPSLoc2 = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit1GPSDisable = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit2 = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit2Alarm = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit2AlarmSet = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit2AlarmClear = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3 = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3Comm = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3CommSet = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3CommClear = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3RSSI = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3RSSIHi = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3RSSILow = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3InstrumentType = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3InstrumentTypeMTX = New System.Windows.Forms.MenuItem
        Me.mnuToxXUnit3InstrumentTypeSirius = New System.Windows.Forms.MenuItem
        Me.mnuBravoTrigger = New System.Windows.Forms.MenuItem
        Me.mnuBravoTriggerSet = New System.Windows.Forms.MenuItem
        Me.mnuBravoTriggerClear = New System.Windows.Forms.MenuItem
        Me.mnuENetError = New System.Windows.Forms.MenuItem
        Me.mnuENetErrorSet = New System.Windows.Forms.MenuItem
        Me.mnuENetErrorClear = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuManual = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.CycleTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cmdChange = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.Panel1 = New System.Windows.Forms.StatusBarPanel
        Me.Panel2 = New System.Windows.Forms.StatusBarPanel
        Me.Panel3 = New System.Windows.Forms.StatusBarPanel
        Me.Panel4 = New System.Windows.Forms.StatusBarPanel
        Me.Panel5 = New System.Windows.Forms.StatusBarPanel
        Me.Panel6 = New System.Windows.Forms.StatusBarPanel
        Me.Panel7 = New System.Windows.Forms.StatusBarPanel
        Me.grpLocations = New System.Windows.Forms.GroupBox
        Me.cmdClearMap = New System.Windows.Forms.Button
        Me.cmdZoomAll = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.AxMap = New AxMapPoint.AxMappointControl
        Me.cmdZoomOut = New System.Windows.Forms.Button
        Me.cmdZoomIn = New System.Windows.Forms.Button
        Me.Box1 = New System.Windows.Forms.PictureBox
        Me.Box2 = New System.Windows.Forms.PictureBox
        Me.Box3 = New System.Windows.Forms.PictureBox
        Me.Box4 = New System.Windows.Forms.PictureBox
        Me.Box5 = New System.Windows.Forms.PictureBox
        Me.Box6 = New System.Windows.Forms.PictureBox
        Me.Box7 = New System.Windows.Forms.PictureBox
        Me.Box8 = New System.Windows.Forms.PictureBox
        Me.Box9 = New System.Windows.Forms.PictureBox
        Me.Box10 = New System.Windows.Forms.PictureBox
        Me.Box11 = New System.Windows.Forms.PictureBox
        Me.Box12 = New System.Windows.Forms.PictureBox
        Me.Box13 = New System.Windows.Forms.PictureBox
        Me.Box14 = New System.Windows.Forms.PictureBox
        Me.Box15 = New System.Windows.Forms.PictureBox
        Me.Box16 = New System.Windows.Forms.PictureBox
        Me.ImageBox = New System.Windows.Forms.PictureBox
        Me.grpDetails = New System.Windows.Forms.GroupBox
        Me.UnitStatusLabel = New System.Windows.Forms.Label
        Me.dataGridSensorData = New System.Windows.Forms.DataGrid
        Me.LabelUnitTitleStatus = New System.Windows.Forms.Label
        Me.Signal = New System.Windows.Forms.ProgressBar
        Me.SignalBox = New System.Windows.Forms.PictureBox
        Me.SignalBoxLow = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTransmit = New System.Windows.Forms.Label
        Me.LabelUnitTitleUnit = New System.Windows.Forms.Label
        Me.Battery = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdFaults = New System.Windows.Forms.Button
        Me.cmdDetails = New System.Windows.Forms.Button
        Me.cmdAck = New System.Windows.Forms.Button
        Me.cmdCycle = New System.Windows.Forms.Button
        Me.cmdSendMsg = New System.Windows.Forms.Button
        Me.cmdLocate = New System.Windows.Forms.Button
        Me.SystemName = New System.Windows.Forms.Label
        Me.cmdDisable = New System.Windows.Forms.Button
        Me.cmdEnable = New System.Windows.Forms.Button
        Me.BatteryPic = New System.Windows.Forms.PictureBox
        Me.BatteryLowPic = New System.Windows.Forms.PictureBox
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.BatteryMidPic = New System.Windows.Forms.PictureBox
        Me.Status = New System.Windows.Forms.Label
        Me.pictureBoxActiveToxX = New System.Windows.Forms.PictureBox
        Me.grpOverview = New System.Windows.Forms.GroupBox
        Me.lblProlinx4Name = New System.Windows.Forms.Label
        Me.lblProlinx3Name = New System.Windows.Forms.Label
        Me.Prolinx4 = New System.Windows.Forms.PictureBox
        Me.Prolinx3 = New System.Windows.Forms.PictureBox
        Me.ELRONEXLogo = New System.Windows.Forms.PictureBox
        Me.lblProlinx2Name = New System.Windows.Forms.Label
        Me.lblProlinx1Name = New System.Windows.Forms.Label
        Me.Prolinx1 = New System.Windows.Forms.PictureBox
        Me.Prolinx2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.grpStatus = New System.Windows.Forms.GroupBox
        Me.labelToxXNumber16 = New System.Windows.Forms.Label
        Me.labelToxXNumber08 = New System.Windows.Forms.Label
        Me.labelToxXNumber15 = New System.Windows.Forms.Label
        Me.labelToxXNumber14 = New System.Windows.Forms.Label
        Me.labelToxXNumber13 = New System.Windows.Forms.Label
        Me.labelToxXNumber12 = New System.Windows.Forms.Label
        Me.labelToxXNumber11 = New System.Windows.Forms.Label
        Me.labelToxXNumber10 = New System.Windows.Forms.Label
        Me.labelToxXNumber09 = New System.Windows.Forms.Label
        Me.labelToxXNumber07 = New System.Windows.Forms.Label
        Me.labelToxXNumber06 = New System.Windows.Forms.Label
        Me.labelToxXNumber05 = New System.Windows.Forms.Label
        Me.labelToxXNumber04 = New System.Windows.Forms.Label
        Me.labelToxXNumber03 = New System.Windows.Forms.Label
        Me.labelToxXNumber02 = New System.Windows.Forms.Label
        Me.labelToxXNumber01 = New System.Windows.Forms.Label
        Me.pictureBoxToxX06 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX07 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX08 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX14 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX15 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX16 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX05 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX13 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX04 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX12 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX03 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX11 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX02 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX10 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX01 = New System.Windows.Forms.PictureBox
        Me.pictureBoxToxX09 = New System.Windows.Forms.PictureBox
        Me.DwellTimer = New System.Windows.Forms.Timer(Me.components)
        Me.grpAlarmLog = New System.Windows.Forms.GroupBox
        Me.lstEventLog = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ofdEventLogPreviousSession = New System.Windows.Forms.OpenFileDialog
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.C1SizerLight1 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.mnuToxXUnit3InstrumentTypeSentry = New System.Windows.Forms.MenuItem
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLocations.SuspendLayout()
        CType(Me.AxMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDetails.SuspendLayout()
        CType(Me.dataGridSensorData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOverview.SuspendLayout()
        Me.grpStatus.SuspendLayout()
        Me.grpAlarmLog.SuspendLayout()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PollTimer
        '
        Me.PollTimer.Interval = 1000
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuSim, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 0
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOverview, Me.MenuItem3, Me.mnuOptions})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuOverview
        '
        Me.mnuOverview.Index = 0
        Me.mnuOverview.Text = "&Setup System"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 2
        Me.mnuOptions.Text = "&Options"
        '
        'mnuView
        '
        Me.mnuView.Index = 2
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMap, Me.mnuLayout, Me.mnuAlarmLog, Me.menuItemViewEventLogHistory, Me.MenuItem1})
        Me.mnuView.Text = "View"
        '
        'mnuMap
        '
        Me.mnuMap.Index = 0
        Me.mnuMap.Text = "Map"
        '
        'mnuLayout
        '
        Me.mnuLayout.Index = 1
        Me.mnuLayout.Text = "Graphical Layout"
        '
        'mnuAlarmLog
        '
        Me.mnuAlarmLog.Index = 2
        Me.mnuAlarmLog.Text = "Event Log"
        '
        'menuItemViewEventLogHistory
        '
        Me.menuItemViewEventLogHistory.Index = 3
        Me.menuItemViewEventLogHistory.Text = "Event Log History..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = False
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "Charts"
        Me.MenuItem1.Visible = False
        '
        'mnuSim
        '
        Me.mnuSim.Enabled = False
        Me.mnuSim.Index = 3
        Me.mnuSim.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBeginSim, Me.mnuToxXUnit1, Me.mnuToxXUnit2, Me.mnuToxXUnit3, Me.mnuBravoTrigger, Me.mnuENetError})
        Me.mnuSim.Text = "Si&mulation"
        '
        'mnuBeginSim
        '
        Me.mnuBeginSim.Index = 0
        Me.mnuBeginSim.Text = "Begin Simulation"
        '
        'mnuToxXUnit1
        '
        Me.mnuToxXUnit1.Index = 1
        Me.mnuToxXUnit1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit1Alarm, Me.mnuToxXUnit1Battery, Me.mnuToxXUnit1Fault, Me.mnuToxXUnit1GPS})
        Me.mnuToxXUnit1.Text = "Alpha ToxX Unit 1"
        '
        'mnuToxXUnit1Alarm
        '
        Me.mnuToxXUnit1Alarm.Index = 0
        Me.mnuToxXUnit1Alarm.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit1AlarmSet, Me.mnuToxXUnit1AlarmClear})
        Me.mnuToxXUnit1Alarm.Text = "Alarm"
        '
        'mnuToxXUnit1AlarmSet
        '
        Me.mnuToxXUnit1AlarmSet.Index = 0
        Me.mnuToxXUnit1AlarmSet.Text = "Set"
        '
        'mnuToxXUnit1AlarmClear
        '
        Me.mnuToxXUnit1AlarmClear.Index = 1
        Me.mnuToxXUnit1AlarmClear.Text = "Clear"
        '
        'mnuToxXUnit1Battery
        '
        Me.mnuToxXUnit1Battery.Index = 1
        Me.mnuToxXUnit1Battery.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit1BatteryLow, Me.mnuToxXUnit1BatteryMid, Me.mnuToxXUnit1BatteryHigh})
        Me.mnuToxXUnit1Battery.Text = "Battery"
        '
        'mnuToxXUnit1BatteryLow
        '
        Me.mnuToxXUnit1BatteryLow.Index = 0
        Me.mnuToxXUnit1BatteryLow.Text = "Low"
        '
        'mnuToxXUnit1BatteryMid
        '
        Me.mnuToxXUnit1BatteryMid.Index = 1
        Me.mnuToxXUnit1BatteryMid.Text = "Mid"
        '
        'mnuToxXUnit1BatteryHigh
        '
        Me.mnuToxXUnit1BatteryHigh.Index = 2
        Me.mnuToxXUnit1BatteryHigh.Text = "High"
        '
        'mnuToxXUnit1Fault
        '
        Me.mnuToxXUnit1Fault.Index = 2
        Me.mnuToxXUnit1Fault.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit1FaultSet, Me.mnuToxXUnit1FaultClear})
        Me.mnuToxXUnit1Fault.Text = "Device Fault"
        '
        'mnuToxXUnit1FaultSet
        '
        Me.mnuToxXUnit1FaultSet.Index = 0
        Me.mnuToxXUnit1FaultSet.Text = "Set"
        '
        'mnuToxXUnit1FaultClear
        '
        Me.mnuToxXUnit1FaultClear.Index = 1
        Me.mnuToxXUnit1FaultClear.Text = "Clear"
        '
        'mnuToxXUnit1GPS
        '
        Me.mnuToxXUnit1GPS.Index = 3
        Me.mnuToxXUnit1GPS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit1GPSLoc1, Me.mnuToxXUnit1GPSLoc2, Me.mnuToxXUnit1GPSDisable})
        Me.mnuToxXUnit1GPS.Text = "GPS"
        '
        'mnuToxXUnit1GPSLoc1
        '
        Me.mnuToxXUnit1GPSLoc1.Index = 0
        Me.mnuToxXUnit1GPSLoc1.Text = "Set Location #1"
        '
        'mnuToxXUnit1GPSLoc2
        '
        Me.mnuToxXUnit1GPSLoc2.Index = 1
        Me.mnuToxXUnit1GPSLoc2.Text = "Set Location #2"
        '
        'mnuToxXUnit1GPSDisable
        '
        Me.mnuToxXUnit1GPSDisable.Index = 2
        Me.mnuToxXUnit1GPSDisable.Text = "GPS Signal Disabled"
        '
        'mnuToxXUnit2
        '
        Me.mnuToxXUnit2.Index = 2
        Me.mnuToxXUnit2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit2Alarm})
        Me.mnuToxXUnit2.Text = "Alpha ToxX Unit 2"
        '
        'mnuToxXUnit2Alarm
        '
        Me.mnuToxXUnit2Alarm.Index = 0
        Me.mnuToxXUnit2Alarm.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit2AlarmSet, Me.mnuToxXUnit2AlarmClear})
        Me.mnuToxXUnit2Alarm.Text = "Alarm"
        '
        'mnuToxXUnit2AlarmSet
        '
        Me.mnuToxXUnit2AlarmSet.Index = 0
        Me.mnuToxXUnit2AlarmSet.Text = "Set"
        '
        'mnuToxXUnit2AlarmClear
        '
        Me.mnuToxXUnit2AlarmClear.Index = 1
        Me.mnuToxXUnit2AlarmClear.Text = "Clear"
        '
        'mnuToxXUnit3
        '
        Me.mnuToxXUnit3.Index = 3
        Me.mnuToxXUnit3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit3Comm, Me.mnuToxXUnit3RSSI, Me.mnuToxXUnit3InstrumentType})
        Me.mnuToxXUnit3.Text = "Alpha ToxX Unit 3"
        '
        'mnuToxXUnit3Comm
        '
        Me.mnuToxXUnit3Comm.Index = 0
        Me.mnuToxXUnit3Comm.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit3CommSet, Me.mnuToxXUnit3CommClear})
        Me.mnuToxXUnit3Comm.Text = "Comm Error"
        '
        'mnuToxXUnit3CommSet
        '
        Me.mnuToxXUnit3CommSet.Index = 0
        Me.mnuToxXUnit3CommSet.Text = "Set "
        '
        'mnuToxXUnit3CommClear
        '
        Me.mnuToxXUnit3CommClear.Index = 1
        Me.mnuToxXUnit3CommClear.Text = "Clear"
        '
        'mnuToxXUnit3RSSI
        '
        Me.mnuToxXUnit3RSSI.Index = 1
        Me.mnuToxXUnit3RSSI.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit3RSSIHi, Me.mnuToxXUnit3RSSILow})
        Me.mnuToxXUnit3RSSI.Text = "Radio Signal"
        '
        'mnuToxXUnit3RSSIHi
        '
        Me.mnuToxXUnit3RSSIHi.Index = 0
        Me.mnuToxXUnit3RSSIHi.Text = "High Signal"
        '
        'mnuToxXUnit3RSSILow
        '
        Me.mnuToxXUnit3RSSILow.Index = 1
        Me.mnuToxXUnit3RSSILow.Text = "Low Signal"
        '
        'mnuToxXUnit3InstrumentType
        '
        Me.mnuToxXUnit3InstrumentType.Index = 2
        Me.mnuToxXUnit3InstrumentType.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToxXUnit3InstrumentTypeMTX, Me.mnuToxXUnit3InstrumentTypeSirius, Me.mnuToxXUnit3InstrumentTypeSentry})
        Me.mnuToxXUnit3InstrumentType.Text = "Instrument Type"
        '
        'mnuToxXUnit3InstrumentTypeMTX
        '
        Me.mnuToxXUnit3InstrumentTypeMTX.Index = 0
        Me.mnuToxXUnit3InstrumentTypeMTX.Text = "MTX"
        '
        'mnuToxXUnit3InstrumentTypeSirius
        '
        Me.mnuToxXUnit3InstrumentTypeSirius.Index = 1
        Me.mnuToxXUnit3InstrumentTypeSirius.Text = "Sirius"
        '
        'mnuBravoTrigger
        '
        Me.mnuBravoTrigger.Index = 4
        Me.mnuBravoTrigger.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBravoTriggerSet, Me.mnuBravoTriggerClear})
        Me.mnuBravoTrigger.Text = "Bravo Trigger Alarm"
        '
        'mnuBravoTriggerSet
        '
        Me.mnuBravoTriggerSet.Index = 0
        Me.mnuBravoTriggerSet.Text = "Set"
        '
        'mnuBravoTriggerClear
        '
        Me.mnuBravoTriggerClear.Index = 1
        Me.mnuBravoTriggerClear.Text = "Clear"
        '
        'mnuENetError
        '
        Me.mnuENetError.Index = 5
        Me.mnuENetError.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuENetErrorSet, Me.mnuENetErrorClear})
        Me.mnuENetError.Text = "Alpha Ethernet Error"
        '
        'mnuENetErrorSet
        '
        Me.mnuENetErrorSet.Index = 0
        Me.mnuENetErrorSet.Text = "Set"
        '
        'mnuENetErrorClear
        '
        Me.mnuENetErrorClear.Index = 1
        Me.mnuENetErrorClear.Text = "Clear"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuManual, Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuManual
        '
        Me.mnuManual.Index = 0
        Me.mnuManual.Text = "Show Instruction Manual"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 1
        Me.mnuAbout.Text = "&About ELRONEX TORLEBEX"
        '
        'CycleTimer
        '
        Me.CycleTimer.Interval = 4000
        '
        'cmdChange
        '
        Me.cmdChange.BackColor = System.Drawing.Color.Transparent
        Me.cmdChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChange.Location = New System.Drawing.Point(8, 416)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(48, 24)
        Me.cmdChange.TabIndex = 302
        Me.cmdChange.Text = "Open"
        '
        'StatusBar1
        '
        Me.StatusBar1.CausesValidation = False
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusBar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusBar1.Location = New System.Drawing.Point(0, 663)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Panel1, Me.Panel2, Me.Panel3, Me.Panel4, Me.Panel5, Me.Panel6, Me.Panel7})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1018, 24)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 310
        Me.StatusBar1.Text = "StatusBar"
        '
        'Panel1
        '
        Me.Panel1.Width = 600
        '
        'Panel2
        '
        Me.Panel2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel2.Width = 50
        '
        'Panel3
        '
        Me.Panel3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel3.Width = 50
        '
        'Panel4
        '
        Me.Panel4.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel4.Width = 50
        '
        'Panel5
        '
        Me.Panel5.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel5.Width = 50
        '
        'Panel6
        '
        Me.Panel6.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel6.Width = 80
        '
        'Panel7
        '
        Me.Panel7.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel7.Width = 135
        '
        'grpLocations
        '
        Me.grpLocations.BackColor = System.Drawing.SystemColors.Control
        Me.grpLocations.Controls.Add(Me.cmdClearMap)
        Me.grpLocations.Controls.Add(Me.cmdZoomAll)
        Me.grpLocations.Controls.Add(Me.cmdClear)
        Me.grpLocations.Controls.Add(Me.AxMap)
        Me.grpLocations.Controls.Add(Me.cmdZoomOut)
        Me.grpLocations.Controls.Add(Me.cmdZoomIn)
        Me.grpLocations.Controls.Add(Me.Box1)
        Me.grpLocations.Controls.Add(Me.Box2)
        Me.grpLocations.Controls.Add(Me.Box3)
        Me.grpLocations.Controls.Add(Me.Box4)
        Me.grpLocations.Controls.Add(Me.Box5)
        Me.grpLocations.Controls.Add(Me.Box6)
        Me.grpLocations.Controls.Add(Me.Box7)
        Me.grpLocations.Controls.Add(Me.Box8)
        Me.grpLocations.Controls.Add(Me.Box9)
        Me.grpLocations.Controls.Add(Me.Box10)
        Me.grpLocations.Controls.Add(Me.Box11)
        Me.grpLocations.Controls.Add(Me.Box12)
        Me.grpLocations.Controls.Add(Me.Box13)
        Me.grpLocations.Controls.Add(Me.Box14)
        Me.grpLocations.Controls.Add(Me.Box15)
        Me.grpLocations.Controls.Add(Me.Box16)
        Me.grpLocations.Controls.Add(Me.cmdChange)
        Me.grpLocations.Controls.Add(Me.ImageBox)
        Me.grpLocations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpLocations.Location = New System.Drawing.Point(480, 8)
        Me.grpLocations.Name = "grpLocations"
        Me.grpLocations.Size = New System.Drawing.Size(528, 448)
        Me.grpLocations.TabIndex = 335
        Me.grpLocations.TabStop = False
        '
        'cmdClearMap
        '
        Me.cmdClearMap.BackColor = System.Drawing.Color.Transparent
        Me.cmdClearMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearMap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearMap.Location = New System.Drawing.Point(8, 416)
        Me.cmdClearMap.Name = "cmdClearMap"
        Me.cmdClearMap.Size = New System.Drawing.Size(48, 24)
        Me.cmdClearMap.TabIndex = 504
        Me.cmdClearMap.Text = "Clear"
        Me.cmdClearMap.Visible = False
        '
        'cmdZoomAll
        '
        Me.cmdZoomAll.Location = New System.Drawing.Point(312, 416)
        Me.cmdZoomAll.Name = "cmdZoomAll"
        Me.cmdZoomAll.Size = New System.Drawing.Size(64, 24)
        Me.cmdZoomAll.TabIndex = 503
        Me.cmdZoomAll.Text = "Zoom All"
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.Color.Transparent
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(64, 416)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(48, 24)
        Me.cmdClear.TabIndex = 502
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.Visible = False
        '
        'AxMap
        '
        Me.AxMap.AllowDrop = True
        Me.AxMap.ContainingControl = Me
        Me.AxMap.Enabled = True
        Me.AxMap.Location = New System.Drawing.Point(8, 16)
        Me.AxMap.Name = "AxMap"
        Me.AxMap.OcxState = CType(resources.GetObject("AxMap.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMap.Size = New System.Drawing.Size(512, 384)
        Me.AxMap.TabIndex = 303
        '
        'cmdZoomOut
        '
        Me.cmdZoomOut.Location = New System.Drawing.Point(456, 416)
        Me.cmdZoomOut.Name = "cmdZoomOut"
        Me.cmdZoomOut.Size = New System.Drawing.Size(64, 24)
        Me.cmdZoomOut.TabIndex = 499
        Me.cmdZoomOut.Text = "Zoom Out"
        '
        'cmdZoomIn
        '
        Me.cmdZoomIn.Location = New System.Drawing.Point(384, 416)
        Me.cmdZoomIn.Name = "cmdZoomIn"
        Me.cmdZoomIn.Size = New System.Drawing.Size(64, 24)
        Me.cmdZoomIn.TabIndex = 498
        Me.cmdZoomIn.Text = "Zoom In"
        '
        'Box1
        '
        Me.Box1.BackColor = System.Drawing.Color.Transparent
        Me.Box1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box1.Image = CType(resources.GetObject("Box1.Image"), System.Drawing.Image)
        Me.Box1.Location = New System.Drawing.Point(232, 408)
        Me.Box1.Name = "Box1"
        Me.Box1.Size = New System.Drawing.Size(15, 14)
        Me.Box1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box1.TabIndex = 480
        Me.Box1.TabStop = False
        Me.Box1.Visible = False
        '
        'Box2
        '
        Me.Box2.BackColor = System.Drawing.Color.Transparent
        Me.Box2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box2.Image = CType(resources.GetObject("Box2.Image"), System.Drawing.Image)
        Me.Box2.Location = New System.Drawing.Point(248, 408)
        Me.Box2.Name = "Box2"
        Me.Box2.Size = New System.Drawing.Size(15, 14)
        Me.Box2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box2.TabIndex = 481
        Me.Box2.TabStop = False
        Me.Box2.Visible = False
        '
        'Box3
        '
        Me.Box3.BackColor = System.Drawing.Color.Transparent
        Me.Box3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box3.ForeColor = System.Drawing.Color.White
        Me.Box3.Image = CType(resources.GetObject("Box3.Image"), System.Drawing.Image)
        Me.Box3.Location = New System.Drawing.Point(264, 408)
        Me.Box3.Name = "Box3"
        Me.Box3.Size = New System.Drawing.Size(15, 14)
        Me.Box3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box3.TabIndex = 482
        Me.Box3.TabStop = False
        Me.Box3.Visible = False
        '
        'Box4
        '
        Me.Box4.BackColor = System.Drawing.Color.Transparent
        Me.Box4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box4.Image = CType(resources.GetObject("Box4.Image"), System.Drawing.Image)
        Me.Box4.Location = New System.Drawing.Point(280, 408)
        Me.Box4.Name = "Box4"
        Me.Box4.Size = New System.Drawing.Size(15, 14)
        Me.Box4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box4.TabIndex = 484
        Me.Box4.TabStop = False
        Me.Box4.Visible = False
        '
        'Box5
        '
        Me.Box5.BackColor = System.Drawing.Color.Transparent
        Me.Box5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box5.Image = CType(resources.GetObject("Box5.Image"), System.Drawing.Image)
        Me.Box5.Location = New System.Drawing.Point(296, 408)
        Me.Box5.Name = "Box5"
        Me.Box5.Size = New System.Drawing.Size(15, 14)
        Me.Box5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box5.TabIndex = 488
        Me.Box5.TabStop = False
        Me.Box5.Visible = False
        '
        'Box6
        '
        Me.Box6.BackColor = System.Drawing.Color.Transparent
        Me.Box6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box6.ForeColor = System.Drawing.Color.White
        Me.Box6.Image = CType(resources.GetObject("Box6.Image"), System.Drawing.Image)
        Me.Box6.Location = New System.Drawing.Point(312, 408)
        Me.Box6.Name = "Box6"
        Me.Box6.Size = New System.Drawing.Size(15, 14)
        Me.Box6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box6.TabIndex = 490
        Me.Box6.TabStop = False
        Me.Box6.Visible = False
        '
        'Box7
        '
        Me.Box7.BackColor = System.Drawing.Color.Transparent
        Me.Box7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box7.Image = CType(resources.GetObject("Box7.Image"), System.Drawing.Image)
        Me.Box7.Location = New System.Drawing.Point(328, 408)
        Me.Box7.Name = "Box7"
        Me.Box7.Size = New System.Drawing.Size(15, 14)
        Me.Box7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box7.TabIndex = 492
        Me.Box7.TabStop = False
        Me.Box7.Visible = False
        '
        'Box8
        '
        Me.Box8.BackColor = System.Drawing.Color.Transparent
        Me.Box8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box8.ForeColor = System.Drawing.Color.White
        Me.Box8.Image = CType(resources.GetObject("Box8.Image"), System.Drawing.Image)
        Me.Box8.Location = New System.Drawing.Point(344, 408)
        Me.Box8.Name = "Box8"
        Me.Box8.Size = New System.Drawing.Size(15, 14)
        Me.Box8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box8.TabIndex = 494
        Me.Box8.TabStop = False
        Me.Box8.Visible = False
        '
        'Box9
        '
        Me.Box9.BackColor = System.Drawing.Color.Transparent
        Me.Box9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box9.Image = CType(resources.GetObject("Box9.Image"), System.Drawing.Image)
        Me.Box9.Location = New System.Drawing.Point(232, 424)
        Me.Box9.Name = "Box9"
        Me.Box9.Size = New System.Drawing.Size(15, 14)
        Me.Box9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box9.TabIndex = 483
        Me.Box9.TabStop = False
        Me.Box9.Visible = False
        '
        'Box10
        '
        Me.Box10.BackColor = System.Drawing.Color.Transparent
        Me.Box10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box10.Image = CType(resources.GetObject("Box10.Image"), System.Drawing.Image)
        Me.Box10.Location = New System.Drawing.Point(248, 424)
        Me.Box10.Name = "Box10"
        Me.Box10.Size = New System.Drawing.Size(15, 14)
        Me.Box10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box10.TabIndex = 485
        Me.Box10.TabStop = False
        Me.Box10.Visible = False
        '
        'Box11
        '
        Me.Box11.BackColor = System.Drawing.Color.Transparent
        Me.Box11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box11.ForeColor = System.Drawing.Color.White
        Me.Box11.Image = CType(resources.GetObject("Box11.Image"), System.Drawing.Image)
        Me.Box11.Location = New System.Drawing.Point(264, 424)
        Me.Box11.Name = "Box11"
        Me.Box11.Size = New System.Drawing.Size(15, 14)
        Me.Box11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box11.TabIndex = 486
        Me.Box11.TabStop = False
        Me.Box11.Visible = False
        '
        'Box12
        '
        Me.Box12.BackColor = System.Drawing.Color.Transparent
        Me.Box12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box12.Image = CType(resources.GetObject("Box12.Image"), System.Drawing.Image)
        Me.Box12.Location = New System.Drawing.Point(280, 424)
        Me.Box12.Name = "Box12"
        Me.Box12.Size = New System.Drawing.Size(15, 14)
        Me.Box12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box12.TabIndex = 487
        Me.Box12.TabStop = False
        Me.Box12.Visible = False
        '
        'Box13
        '
        Me.Box13.BackColor = System.Drawing.Color.Transparent
        Me.Box13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box13.Image = CType(resources.GetObject("Box13.Image"), System.Drawing.Image)
        Me.Box13.Location = New System.Drawing.Point(296, 424)
        Me.Box13.Name = "Box13"
        Me.Box13.Size = New System.Drawing.Size(15, 14)
        Me.Box13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box13.TabIndex = 489
        Me.Box13.TabStop = False
        Me.Box13.Visible = False
        '
        'Box14
        '
        Me.Box14.BackColor = System.Drawing.Color.Transparent
        Me.Box14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box14.ForeColor = System.Drawing.Color.White
        Me.Box14.Image = CType(resources.GetObject("Box14.Image"), System.Drawing.Image)
        Me.Box14.Location = New System.Drawing.Point(312, 424)
        Me.Box14.Name = "Box14"
        Me.Box14.Size = New System.Drawing.Size(15, 14)
        Me.Box14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box14.TabIndex = 491
        Me.Box14.TabStop = False
        Me.Box14.Visible = False
        '
        'Box15
        '
        Me.Box15.BackColor = System.Drawing.Color.Transparent
        Me.Box15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box15.Image = CType(resources.GetObject("Box15.Image"), System.Drawing.Image)
        Me.Box15.Location = New System.Drawing.Point(328, 424)
        Me.Box15.Name = "Box15"
        Me.Box15.Size = New System.Drawing.Size(15, 14)
        Me.Box15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box15.TabIndex = 493
        Me.Box15.TabStop = False
        Me.Box15.Visible = False
        '
        'Box16
        '
        Me.Box16.BackColor = System.Drawing.Color.Transparent
        Me.Box16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Box16.ForeColor = System.Drawing.Color.White
        Me.Box16.Image = CType(resources.GetObject("Box16.Image"), System.Drawing.Image)
        Me.Box16.Location = New System.Drawing.Point(344, 424)
        Me.Box16.Name = "Box16"
        Me.Box16.Size = New System.Drawing.Size(15, 14)
        Me.Box16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Box16.TabIndex = 495
        Me.Box16.TabStop = False
        Me.Box16.Visible = False
        '
        'ImageBox
        '
        Me.ImageBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImageBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageBox.ForeColor = System.Drawing.Color.White
        Me.ImageBox.Location = New System.Drawing.Point(8, 16)
        Me.ImageBox.Name = "ImageBox"
        Me.ImageBox.Size = New System.Drawing.Size(512, 384)
        Me.ImageBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageBox.TabIndex = 302
        Me.ImageBox.TabStop = False
        '
        'grpDetails
        '
        Me.grpDetails.BackColor = System.Drawing.Color.Transparent
        Me.grpDetails.Controls.Add(Me.UnitStatusLabel)
        Me.grpDetails.Controls.Add(Me.dataGridSensorData)
        Me.grpDetails.Controls.Add(Me.LabelUnitTitleStatus)
        Me.grpDetails.Controls.Add(Me.Signal)
        Me.grpDetails.Controls.Add(Me.SignalBox)
        Me.grpDetails.Controls.Add(Me.SignalBoxLow)
        Me.grpDetails.Controls.Add(Me.Label3)
        Me.grpDetails.Controls.Add(Me.lblTransmit)
        Me.grpDetails.Controls.Add(Me.LabelUnitTitleUnit)
        Me.grpDetails.Controls.Add(Me.Battery)
        Me.grpDetails.Controls.Add(Me.Label1)
        Me.grpDetails.Controls.Add(Me.cmdFaults)
        Me.grpDetails.Controls.Add(Me.cmdDetails)
        Me.grpDetails.Controls.Add(Me.cmdAck)
        Me.grpDetails.Controls.Add(Me.cmdCycle)
        Me.grpDetails.Controls.Add(Me.cmdSendMsg)
        Me.grpDetails.Controls.Add(Me.cmdLocate)
        Me.grpDetails.Controls.Add(Me.SystemName)
        Me.grpDetails.Controls.Add(Me.cmdDisable)
        Me.grpDetails.Controls.Add(Me.cmdEnable)
        Me.grpDetails.Controls.Add(Me.BatteryPic)
        Me.grpDetails.Controls.Add(Me.BatteryLowPic)
        Me.grpDetails.Controls.Add(Me.ProgressBar)
        Me.grpDetails.Controls.Add(Me.BatteryMidPic)
        Me.grpDetails.Controls.Add(Me.Status)
        Me.grpDetails.Controls.Add(Me.pictureBoxActiveToxX)
        Me.grpDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpDetails.Location = New System.Drawing.Point(8, 128)
        Me.grpDetails.Name = "grpDetails"
        Me.grpDetails.Size = New System.Drawing.Size(464, 328)
        Me.grpDetails.TabIndex = 336
        Me.grpDetails.TabStop = False
        '
        'UnitStatusLabel
        '
        Me.UnitStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitStatusLabel.Location = New System.Drawing.Point(48, 232)
        Me.UnitStatusLabel.Name = "UnitStatusLabel"
        Me.UnitStatusLabel.Size = New System.Drawing.Size(72, 16)
        Me.UnitStatusLabel.TabIndex = 372
        Me.UnitStatusLabel.Text = "Unit Status"
        '
        'dataGridSensorData
        '
        Me.dataGridSensorData.AllowNavigation = False
        Me.dataGridSensorData.AllowSorting = False
        Me.dataGridSensorData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dataGridSensorData.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dataGridSensorData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dataGridSensorData.CaptionBackColor = System.Drawing.Color.Navy
        Me.dataGridSensorData.CaptionText = "Sensor Data"
        Me.dataGridSensorData.ColumnHeadersVisible = False
        Me.dataGridSensorData.DataMember = ""
        Me.dataGridSensorData.Enabled = False
        Me.dataGridSensorData.FlatMode = True
        Me.dataGridSensorData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dataGridSensorData.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dataGridSensorData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dataGridSensorData.Location = New System.Drawing.Point(168, 56)
        Me.dataGridSensorData.Name = "dataGridSensorData"
        Me.dataGridSensorData.ParentRowsVisible = False
        Me.dataGridSensorData.PreferredRowHeight = 22
        Me.dataGridSensorData.ReadOnly = True
        Me.dataGridSensorData.RowHeadersVisible = False
        Me.dataGridSensorData.Size = New System.Drawing.Size(266, 157)
        Me.dataGridSensorData.TabIndex = 371
        Me.dataGridSensorData.TabStop = False
        Me.dataGridSensorData.Visible = False
        '
        'LabelUnitTitleStatus
        '
        Me.LabelUnitTitleStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnitTitleStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnitTitleStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnitTitleStatus.Location = New System.Drawing.Point(80, 232)
        Me.LabelUnitTitleStatus.Name = "LabelUnitTitleStatus"
        Me.LabelUnitTitleStatus.Size = New System.Drawing.Size(64, 16)
        Me.LabelUnitTitleStatus.TabIndex = 367
        Me.LabelUnitTitleStatus.Text = "Status"
        Me.LabelUnitTitleStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelUnitTitleStatus.Visible = False
        '
        'Signal
        '
        Me.Signal.Location = New System.Drawing.Point(58, 38)
        Me.Signal.Name = "Signal"
        Me.Signal.Size = New System.Drawing.Size(43, 16)
        Me.Signal.TabIndex = 363
        '
        'SignalBox
        '
        Me.SignalBox.Image = CType(resources.GetObject("SignalBox.Image"), System.Drawing.Image)
        Me.SignalBox.Location = New System.Drawing.Point(56, 36)
        Me.SignalBox.Name = "SignalBox"
        Me.SignalBox.Size = New System.Drawing.Size(47, 20)
        Me.SignalBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SignalBox.TabIndex = 365
        Me.SignalBox.TabStop = False
        '
        'SignalBoxLow
        '
        Me.SignalBoxLow.Image = CType(resources.GetObject("SignalBoxLow.Image"), System.Drawing.Image)
        Me.SignalBoxLow.Location = New System.Drawing.Point(56, 36)
        Me.SignalBoxLow.Name = "SignalBoxLow"
        Me.SignalBoxLow.Size = New System.Drawing.Size(47, 20)
        Me.SignalBoxLow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SignalBoxLow.TabIndex = 366
        Me.SignalBoxLow.TabStop = False
        Me.SignalBoxLow.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 364
        Me.Label3.Text = "Signal Strength"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTransmit
        '
        Me.lblTransmit.Location = New System.Drawing.Point(168, 256)
        Me.lblTransmit.Name = "lblTransmit"
        Me.lblTransmit.Size = New System.Drawing.Size(80, 16)
        Me.lblTransmit.TabIndex = 362
        Me.lblTransmit.Text = "Transmitting"
        Me.lblTransmit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTransmit.Visible = False
        '
        'LabelUnitTitleUnit
        '
        Me.LabelUnitTitleUnit.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnitTitleUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnitTitleUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnitTitleUnit.Location = New System.Drawing.Point(40, 232)
        Me.LabelUnitTitleUnit.Name = "LabelUnitTitleUnit"
        Me.LabelUnitTitleUnit.Size = New System.Drawing.Size(40, 16)
        Me.LabelUnitTitleUnit.TabIndex = 361
        Me.LabelUnitTitleUnit.Text = "Unit"
        Me.LabelUnitTitleUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelUnitTitleUnit.Visible = False
        '
        'Battery
        '
        Me.Battery.Location = New System.Drawing.Point(58, 257)
        Me.Battery.Name = "Battery"
        Me.Battery.Size = New System.Drawing.Size(43, 16)
        Me.Battery.TabIndex = 357
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 275)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 359
        Me.Label1.Text = "Power"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFaults
        '
        Me.cmdFaults.Location = New System.Drawing.Point(304, 224)
        Me.cmdFaults.Name = "cmdFaults"
        Me.cmdFaults.Size = New System.Drawing.Size(64, 24)
        Me.cmdFaults.TabIndex = 355
        Me.cmdFaults.Text = "Faults"
        Me.cmdFaults.Visible = False
        '
        'cmdDetails
        '
        Me.cmdDetails.Location = New System.Drawing.Point(376, 224)
        Me.cmdDetails.Name = "cmdDetails"
        Me.cmdDetails.Size = New System.Drawing.Size(64, 24)
        Me.cmdDetails.TabIndex = 349
        Me.cmdDetails.Text = "Details"
        Me.cmdDetails.Visible = False
        '
        'cmdAck
        '
        Me.cmdAck.Location = New System.Drawing.Point(176, 296)
        Me.cmdAck.Name = "cmdAck"
        Me.cmdAck.Size = New System.Drawing.Size(72, 24)
        Me.cmdAck.TabIndex = 348
        Me.cmdAck.Text = "Send Cmd"
        Me.cmdAck.Visible = False
        '
        'cmdCycle
        '
        Me.cmdCycle.Location = New System.Drawing.Point(391, 296)
        Me.cmdCycle.Name = "cmdCycle"
        Me.cmdCycle.Size = New System.Drawing.Size(64, 24)
        Me.cmdCycle.TabIndex = 347
        Me.cmdCycle.Text = "Cycle"
        Me.cmdCycle.Visible = False
        '
        'cmdSendMsg
        '
        Me.cmdSendMsg.Location = New System.Drawing.Point(253, 296)
        Me.cmdSendMsg.Name = "cmdSendMsg"
        Me.cmdSendMsg.Size = New System.Drawing.Size(64, 24)
        Me.cmdSendMsg.TabIndex = 346
        Me.cmdSendMsg.Text = "Send Msg"
        Me.cmdSendMsg.Visible = False
        '
        'cmdLocate
        '
        Me.cmdLocate.Location = New System.Drawing.Point(322, 296)
        Me.cmdLocate.Name = "cmdLocate"
        Me.cmdLocate.Size = New System.Drawing.Size(64, 24)
        Me.cmdLocate.TabIndex = 345
        Me.cmdLocate.Text = "Locate"
        Me.cmdLocate.Visible = False
        '
        'SystemName
        '
        Me.SystemName.BackColor = System.Drawing.SystemColors.Control
        Me.SystemName.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SystemName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SystemName.Location = New System.Drawing.Point(176, 24)
        Me.SystemName.Name = "SystemName"
        Me.SystemName.Size = New System.Drawing.Size(184, 24)
        Me.SystemName.TabIndex = 344
        Me.SystemName.Text = "Alpha"
        Me.SystemName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdDisable
        '
        Me.cmdDisable.Location = New System.Drawing.Point(86, 296)
        Me.cmdDisable.Name = "cmdDisable"
        Me.cmdDisable.Size = New System.Drawing.Size(64, 24)
        Me.cmdDisable.TabIndex = 342
        Me.cmdDisable.Text = "Disable"
        Me.cmdDisable.Visible = False
        '
        'cmdEnable
        '
        Me.cmdEnable.Location = New System.Drawing.Point(14, 296)
        Me.cmdEnable.Name = "cmdEnable"
        Me.cmdEnable.Size = New System.Drawing.Size(64, 24)
        Me.cmdEnable.TabIndex = 341
        Me.cmdEnable.Text = "Enable"
        Me.cmdEnable.Visible = False
        '
        'BatteryPic
        '
        Me.BatteryPic.Image = CType(resources.GetObject("BatteryPic.Image"), System.Drawing.Image)
        Me.BatteryPic.Location = New System.Drawing.Point(56, 256)
        Me.BatteryPic.Name = "BatteryPic"
        Me.BatteryPic.Size = New System.Drawing.Size(50, 20)
        Me.BatteryPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BatteryPic.TabIndex = 340
        Me.BatteryPic.TabStop = False
        '
        'BatteryLowPic
        '
        Me.BatteryLowPic.Image = CType(resources.GetObject("BatteryLowPic.Image"), System.Drawing.Image)
        Me.BatteryLowPic.Location = New System.Drawing.Point(56, 256)
        Me.BatteryLowPic.Name = "BatteryLowPic"
        Me.BatteryLowPic.Size = New System.Drawing.Size(50, 20)
        Me.BatteryLowPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BatteryLowPic.TabIndex = 351
        Me.BatteryLowPic.TabStop = False
        Me.BatteryLowPic.Visible = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(176, 272)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(72, 16)
        Me.ProgressBar.TabIndex = 344
        Me.ProgressBar.Visible = False
        '
        'BatteryMidPic
        '
        Me.BatteryMidPic.Image = CType(resources.GetObject("BatteryMidPic.Image"), System.Drawing.Image)
        Me.BatteryMidPic.Location = New System.Drawing.Point(56, 256)
        Me.BatteryMidPic.Name = "BatteryMidPic"
        Me.BatteryMidPic.Size = New System.Drawing.Size(50, 20)
        Me.BatteryMidPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BatteryMidPic.TabIndex = 360
        Me.BatteryMidPic.TabStop = False
        Me.BatteryMidPic.Visible = False
        '
        'Status
        '
        Me.Status.BackColor = System.Drawing.Color.LightGray
        Me.Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Status.Location = New System.Drawing.Point(8, 208)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(144, 24)
        Me.Status.TabIndex = 350
        Me.Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pictureBoxActiveToxX
        '
        Me.pictureBoxActiveToxX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pictureBoxActiveToxX.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxActiveToxX.Image = CType(resources.GetObject("pictureBoxActiveToxX.Image"), System.Drawing.Image)
        Me.pictureBoxActiveToxX.Location = New System.Drawing.Point(16, 32)
        Me.pictureBoxActiveToxX.Name = "pictureBoxActiveToxX"
        Me.pictureBoxActiveToxX.Size = New System.Drawing.Size(136, 168)
        Me.pictureBoxActiveToxX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxActiveToxX.TabIndex = 55
        Me.pictureBoxActiveToxX.TabStop = False
        '
        'grpOverview
        '
        Me.grpOverview.BackColor = System.Drawing.SystemColors.Control
        Me.grpOverview.Controls.Add(Me.lblProlinx4Name)
        Me.grpOverview.Controls.Add(Me.lblProlinx3Name)
        Me.grpOverview.Controls.Add(Me.Prolinx4)
        Me.grpOverview.Controls.Add(Me.Prolinx3)
        Me.grpOverview.Controls.Add(Me.ELRONEXLogo)
        Me.grpOverview.Controls.Add(Me.lblProlinx2Name)
        Me.grpOverview.Controls.Add(Me.lblProlinx1Name)
        Me.grpOverview.Controls.Add(Me.Prolinx1)
        Me.grpOverview.Controls.Add(Me.Prolinx2)
        Me.grpOverview.Controls.Add(Me.PictureBox1)
        Me.grpOverview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpOverview.Location = New System.Drawing.Point(8, 8)
        Me.grpOverview.Name = "grpOverview"
        Me.grpOverview.Size = New System.Drawing.Size(464, 120)
        Me.grpOverview.TabIndex = 343
        Me.grpOverview.TabStop = False
        '
        'lblProlinx4Name
        '
        Me.lblProlinx4Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProlinx4Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProlinx4Name.Location = New System.Drawing.Point(392, 88)
        Me.lblProlinx4Name.Name = "lblProlinx4Name"
        Me.lblProlinx4Name.Size = New System.Drawing.Size(64, 16)
        Me.lblProlinx4Name.TabIndex = 351
        Me.lblProlinx4Name.Text = "Delta"
        Me.lblProlinx4Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProlinx3Name
        '
        Me.lblProlinx3Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProlinx3Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProlinx3Name.Location = New System.Drawing.Point(320, 88)
        Me.lblProlinx3Name.Name = "lblProlinx3Name"
        Me.lblProlinx3Name.Size = New System.Drawing.Size(64, 16)
        Me.lblProlinx3Name.TabIndex = 350
        Me.lblProlinx3Name.Text = "Charlie"
        Me.lblProlinx3Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Prolinx4
        '
        Me.Prolinx4.Image = CType(resources.GetObject("Prolinx4.Image"), System.Drawing.Image)
        Me.Prolinx4.Location = New System.Drawing.Point(392, 16)
        Me.Prolinx4.Name = "Prolinx4"
        Me.Prolinx4.Size = New System.Drawing.Size(64, 64)
        Me.Prolinx4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Prolinx4.TabIndex = 349
        Me.Prolinx4.TabStop = False
        '
        'Prolinx3
        '
        Me.Prolinx3.Image = CType(resources.GetObject("Prolinx3.Image"), System.Drawing.Image)
        Me.Prolinx3.Location = New System.Drawing.Point(320, 16)
        Me.Prolinx3.Name = "Prolinx3"
        Me.Prolinx3.Size = New System.Drawing.Size(64, 64)
        Me.Prolinx3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Prolinx3.TabIndex = 348
        Me.Prolinx3.TabStop = False
        '
        'ELRONEXLogo
        '
        Me.ELRONEXLogo.BackColor = System.Drawing.Color.Transparent
        Me.ELRONEXLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ELRONEXLogo.ForeColor = System.Drawing.Color.White
        Me.ELRONEXLogo.Image = CType(resources.GetObject("ELRONEXLogo.Image"), System.Drawing.Image)
        Me.ELRONEXLogo.Location = New System.Drawing.Point(8, 16)
        Me.ELRONEXLogo.Name = "ELRONEXLogo"
        Me.ELRONEXLogo.Size = New System.Drawing.Size(160, 59)
        Me.ELRONEXLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ELRONEXLogo.TabIndex = 347
        Me.ELRONEXLogo.TabStop = False
        '
        'lblProlinx2Name
        '
        Me.lblProlinx2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProlinx2Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProlinx2Name.Location = New System.Drawing.Point(248, 88)
        Me.lblProlinx2Name.Name = "lblProlinx2Name"
        Me.lblProlinx2Name.Size = New System.Drawing.Size(64, 16)
        Me.lblProlinx2Name.TabIndex = 346
        Me.lblProlinx2Name.Text = "Bravo"
        Me.lblProlinx2Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProlinx1Name
        '
        Me.lblProlinx1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProlinx1Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProlinx1Name.Location = New System.Drawing.Point(176, 88)
        Me.lblProlinx1Name.Name = "lblProlinx1Name"
        Me.lblProlinx1Name.Size = New System.Drawing.Size(64, 16)
        Me.lblProlinx1Name.TabIndex = 345
        Me.lblProlinx1Name.Text = "Alpha"
        Me.lblProlinx1Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Prolinx1
        '
        Me.Prolinx1.Image = CType(resources.GetObject("Prolinx1.Image"), System.Drawing.Image)
        Me.Prolinx1.Location = New System.Drawing.Point(176, 16)
        Me.Prolinx1.Name = "Prolinx1"
        Me.Prolinx1.Size = New System.Drawing.Size(64, 64)
        Me.Prolinx1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Prolinx1.TabIndex = 343
        Me.Prolinx1.TabStop = False
        '
        'Prolinx2
        '
        Me.Prolinx2.Image = CType(resources.GetObject("Prolinx2.Image"), System.Drawing.Image)
        Me.Prolinx2.Location = New System.Drawing.Point(248, 16)
        Me.Prolinx2.Name = "Prolinx2"
        Me.Prolinx2.Size = New System.Drawing.Size(64, 64)
        Me.Prolinx2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Prolinx2.TabIndex = 344
        Me.Prolinx2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 68)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(160, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 345
        Me.PictureBox1.TabStop = False
        '
        'grpStatus
        '
        Me.grpStatus.BackColor = System.Drawing.SystemColors.Control
        Me.grpStatus.Controls.Add(Me.labelToxXNumber16)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber08)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber15)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber14)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber13)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber12)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber11)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber10)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber09)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber07)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber06)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber05)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber04)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber03)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber02)
        Me.grpStatus.Controls.Add(Me.labelToxXNumber01)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX06)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX07)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX08)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX14)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX15)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX16)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX05)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX13)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX04)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX12)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX03)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX11)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX02)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX10)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX01)
        Me.grpStatus.Controls.Add(Me.pictureBoxToxX09)
        Me.grpStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpStatus.Location = New System.Drawing.Point(8, 456)
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.Size = New System.Drawing.Size(1000, 200)
        Me.grpStatus.TabIndex = 337
        Me.grpStatus.TabStop = False
        '
        'labelToxXNumber16
        '
        Me.labelToxXNumber16.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber16.Location = New System.Drawing.Point(934, 184)
        Me.labelToxXNumber16.Name = "labelToxXNumber16"
        Me.labelToxXNumber16.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber16.TabIndex = 466
        Me.labelToxXNumber16.Text = "16"
        Me.labelToxXNumber16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber08
        '
        Me.labelToxXNumber08.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber08.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber08.Location = New System.Drawing.Point(934, 96)
        Me.labelToxXNumber08.Name = "labelToxXNumber08"
        Me.labelToxXNumber08.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber08.TabIndex = 465
        Me.labelToxXNumber08.Text = "8"
        Me.labelToxXNumber08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber15
        '
        Me.labelToxXNumber15.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber15.Location = New System.Drawing.Point(806, 184)
        Me.labelToxXNumber15.Name = "labelToxXNumber15"
        Me.labelToxXNumber15.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber15.TabIndex = 464
        Me.labelToxXNumber15.Text = "15"
        Me.labelToxXNumber15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber14
        '
        Me.labelToxXNumber14.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber14.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber14.Location = New System.Drawing.Point(678, 184)
        Me.labelToxXNumber14.Name = "labelToxXNumber14"
        Me.labelToxXNumber14.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber14.TabIndex = 463
        Me.labelToxXNumber14.Text = "14"
        Me.labelToxXNumber14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber13
        '
        Me.labelToxXNumber13.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber13.Location = New System.Drawing.Point(550, 184)
        Me.labelToxXNumber13.Name = "labelToxXNumber13"
        Me.labelToxXNumber13.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber13.TabIndex = 462
        Me.labelToxXNumber13.Text = "13"
        Me.labelToxXNumber13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber12
        '
        Me.labelToxXNumber12.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber12.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber12.Location = New System.Drawing.Point(422, 184)
        Me.labelToxXNumber12.Name = "labelToxXNumber12"
        Me.labelToxXNumber12.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber12.TabIndex = 461
        Me.labelToxXNumber12.Text = "12"
        Me.labelToxXNumber12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber11
        '
        Me.labelToxXNumber11.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber11.Location = New System.Drawing.Point(294, 184)
        Me.labelToxXNumber11.Name = "labelToxXNumber11"
        Me.labelToxXNumber11.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber11.TabIndex = 460
        Me.labelToxXNumber11.Text = "11"
        Me.labelToxXNumber11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber10
        '
        Me.labelToxXNumber10.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber10.Location = New System.Drawing.Point(166, 184)
        Me.labelToxXNumber10.Name = "labelToxXNumber10"
        Me.labelToxXNumber10.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber10.TabIndex = 459
        Me.labelToxXNumber10.Text = "10"
        Me.labelToxXNumber10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber09
        '
        Me.labelToxXNumber09.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber09.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber09.Location = New System.Drawing.Point(38, 184)
        Me.labelToxXNumber09.Name = "labelToxXNumber09"
        Me.labelToxXNumber09.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber09.TabIndex = 458
        Me.labelToxXNumber09.Text = "9"
        Me.labelToxXNumber09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber07
        '
        Me.labelToxXNumber07.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber07.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber07.Location = New System.Drawing.Point(806, 96)
        Me.labelToxXNumber07.Name = "labelToxXNumber07"
        Me.labelToxXNumber07.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber07.TabIndex = 457
        Me.labelToxXNumber07.Text = "7"
        Me.labelToxXNumber07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber06
        '
        Me.labelToxXNumber06.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber06.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber06.Location = New System.Drawing.Point(678, 96)
        Me.labelToxXNumber06.Name = "labelToxXNumber06"
        Me.labelToxXNumber06.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber06.TabIndex = 456
        Me.labelToxXNumber06.Text = "6"
        Me.labelToxXNumber06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber05
        '
        Me.labelToxXNumber05.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber05.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber05.Location = New System.Drawing.Point(550, 96)
        Me.labelToxXNumber05.Name = "labelToxXNumber05"
        Me.labelToxXNumber05.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber05.TabIndex = 455
        Me.labelToxXNumber05.Text = "5"
        Me.labelToxXNumber05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber04
        '
        Me.labelToxXNumber04.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber04.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber04.Location = New System.Drawing.Point(422, 96)
        Me.labelToxXNumber04.Name = "labelToxXNumber04"
        Me.labelToxXNumber04.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber04.TabIndex = 454
        Me.labelToxXNumber04.Text = "4"
        Me.labelToxXNumber04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber03
        '
        Me.labelToxXNumber03.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber03.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber03.Location = New System.Drawing.Point(294, 96)
        Me.labelToxXNumber03.Name = "labelToxXNumber03"
        Me.labelToxXNumber03.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber03.TabIndex = 453
        Me.labelToxXNumber03.Text = "3"
        Me.labelToxXNumber03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber02
        '
        Me.labelToxXNumber02.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber02.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber02.Location = New System.Drawing.Point(166, 96)
        Me.labelToxXNumber02.Name = "labelToxXNumber02"
        Me.labelToxXNumber02.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber02.TabIndex = 452
        Me.labelToxXNumber02.Text = "2"
        Me.labelToxXNumber02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelToxXNumber01
        '
        Me.labelToxXNumber01.BackColor = System.Drawing.Color.Transparent
        Me.labelToxXNumber01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToxXNumber01.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labelToxXNumber01.Location = New System.Drawing.Point(38, 96)
        Me.labelToxXNumber01.Name = "labelToxXNumber01"
        Me.labelToxXNumber01.Size = New System.Drawing.Size(24, 12)
        Me.labelToxXNumber01.TabIndex = 369
        Me.labelToxXNumber01.Text = "1"
        Me.labelToxXNumber01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pictureBoxToxX06
        '
        Me.pictureBoxToxX06.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX06.ForeColor = System.Drawing.Color.White
        Me.pictureBoxToxX06.Image = CType(resources.GetObject("pictureBoxToxX06.Image"), System.Drawing.Image)
        Me.pictureBoxToxX06.Location = New System.Drawing.Point(656, 16)
        Me.pictureBoxToxX06.Name = "pictureBoxToxX06"
        Me.pictureBoxToxX06.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX06.TabIndex = 416
        Me.pictureBoxToxX06.TabStop = False
        '
        'pictureBoxToxX07
        '
        Me.pictureBoxToxX07.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX07.Image = CType(resources.GetObject("pictureBoxToxX07.Image"), System.Drawing.Image)
        Me.pictureBoxToxX07.Location = New System.Drawing.Point(784, 16)
        Me.pictureBoxToxX07.Name = "pictureBoxToxX07"
        Me.pictureBoxToxX07.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX07.TabIndex = 423
        Me.pictureBoxToxX07.TabStop = False
        '
        'pictureBoxToxX08
        '
        Me.pictureBoxToxX08.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX08.ForeColor = System.Drawing.Color.White
        Me.pictureBoxToxX08.Image = CType(resources.GetObject("pictureBoxToxX08.Image"), System.Drawing.Image)
        Me.pictureBoxToxX08.Location = New System.Drawing.Point(912, 16)
        Me.pictureBoxToxX08.Name = "pictureBoxToxX08"
        Me.pictureBoxToxX08.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX08.TabIndex = 430
        Me.pictureBoxToxX08.TabStop = False
        '
        'pictureBoxToxX14
        '
        Me.pictureBoxToxX14.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX14.ForeColor = System.Drawing.Color.White
        Me.pictureBoxToxX14.Image = CType(resources.GetObject("pictureBoxToxX14.Image"), System.Drawing.Image)
        Me.pictureBoxToxX14.Location = New System.Drawing.Point(656, 104)
        Me.pictureBoxToxX14.Name = "pictureBoxToxX14"
        Me.pictureBoxToxX14.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX14.TabIndex = 437
        Me.pictureBoxToxX14.TabStop = False
        '
        'pictureBoxToxX15
        '
        Me.pictureBoxToxX15.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX15.Image = CType(resources.GetObject("pictureBoxToxX15.Image"), System.Drawing.Image)
        Me.pictureBoxToxX15.Location = New System.Drawing.Point(784, 104)
        Me.pictureBoxToxX15.Name = "pictureBoxToxX15"
        Me.pictureBoxToxX15.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX15.TabIndex = 444
        Me.pictureBoxToxX15.TabStop = False
        '
        'pictureBoxToxX16
        '
        Me.pictureBoxToxX16.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX16.ForeColor = System.Drawing.Color.White
        Me.pictureBoxToxX16.Image = CType(resources.GetObject("pictureBoxToxX16.Image"), System.Drawing.Image)
        Me.pictureBoxToxX16.Location = New System.Drawing.Point(912, 104)
        Me.pictureBoxToxX16.Name = "pictureBoxToxX16"
        Me.pictureBoxToxX16.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX16.TabIndex = 451
        Me.pictureBoxToxX16.TabStop = False
        '
        'pictureBoxToxX05
        '
        Me.pictureBoxToxX05.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX05.Image = CType(resources.GetObject("pictureBoxToxX05.Image"), System.Drawing.Image)
        Me.pictureBoxToxX05.Location = New System.Drawing.Point(528, 16)
        Me.pictureBoxToxX05.Name = "pictureBoxToxX05"
        Me.pictureBoxToxX05.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX05.TabIndex = 400
        Me.pictureBoxToxX05.TabStop = False
        '
        'pictureBoxToxX13
        '
        Me.pictureBoxToxX13.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX13.Image = CType(resources.GetObject("pictureBoxToxX13.Image"), System.Drawing.Image)
        Me.pictureBoxToxX13.Location = New System.Drawing.Point(528, 104)
        Me.pictureBoxToxX13.Name = "pictureBoxToxX13"
        Me.pictureBoxToxX13.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX13.TabIndex = 407
        Me.pictureBoxToxX13.TabStop = False
        '
        'pictureBoxToxX04
        '
        Me.pictureBoxToxX04.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX04.Image = CType(resources.GetObject("pictureBoxToxX04.Image"), System.Drawing.Image)
        Me.pictureBoxToxX04.Location = New System.Drawing.Point(400, 16)
        Me.pictureBoxToxX04.Name = "pictureBoxToxX04"
        Me.pictureBoxToxX04.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX04.TabIndex = 384
        Me.pictureBoxToxX04.TabStop = False
        '
        'pictureBoxToxX12
        '
        Me.pictureBoxToxX12.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX12.Image = CType(resources.GetObject("pictureBoxToxX12.Image"), System.Drawing.Image)
        Me.pictureBoxToxX12.Location = New System.Drawing.Point(400, 104)
        Me.pictureBoxToxX12.Name = "pictureBoxToxX12"
        Me.pictureBoxToxX12.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX12.TabIndex = 391
        Me.pictureBoxToxX12.TabStop = False
        '
        'pictureBoxToxX03
        '
        Me.pictureBoxToxX03.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX03.ForeColor = System.Drawing.Color.White
        Me.pictureBoxToxX03.Image = CType(resources.GetObject("pictureBoxToxX03.Image"), System.Drawing.Image)
        Me.pictureBoxToxX03.Location = New System.Drawing.Point(272, 16)
        Me.pictureBoxToxX03.Name = "pictureBoxToxX03"
        Me.pictureBoxToxX03.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX03.TabIndex = 368
        Me.pictureBoxToxX03.TabStop = False
        '
        'pictureBoxToxX11
        '
        Me.pictureBoxToxX11.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX11.ForeColor = System.Drawing.Color.White
        Me.pictureBoxToxX11.Image = CType(resources.GetObject("pictureBoxToxX11.Image"), System.Drawing.Image)
        Me.pictureBoxToxX11.Location = New System.Drawing.Point(272, 104)
        Me.pictureBoxToxX11.Name = "pictureBoxToxX11"
        Me.pictureBoxToxX11.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX11.TabIndex = 375
        Me.pictureBoxToxX11.TabStop = False
        '
        'pictureBoxToxX02
        '
        Me.pictureBoxToxX02.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX02.Image = CType(resources.GetObject("pictureBoxToxX02.Image"), System.Drawing.Image)
        Me.pictureBoxToxX02.Location = New System.Drawing.Point(144, 16)
        Me.pictureBoxToxX02.Name = "pictureBoxToxX02"
        Me.pictureBoxToxX02.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX02.TabIndex = 352
        Me.pictureBoxToxX02.TabStop = False
        '
        'pictureBoxToxX10
        '
        Me.pictureBoxToxX10.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX10.Image = CType(resources.GetObject("pictureBoxToxX10.Image"), System.Drawing.Image)
        Me.pictureBoxToxX10.Location = New System.Drawing.Point(144, 104)
        Me.pictureBoxToxX10.Name = "pictureBoxToxX10"
        Me.pictureBoxToxX10.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX10.TabIndex = 359
        Me.pictureBoxToxX10.TabStop = False
        '
        'pictureBoxToxX01
        '
        Me.pictureBoxToxX01.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX01.Image = CType(resources.GetObject("pictureBoxToxX01.Image"), System.Drawing.Image)
        Me.pictureBoxToxX01.Location = New System.Drawing.Point(16, 16)
        Me.pictureBoxToxX01.Name = "pictureBoxToxX01"
        Me.pictureBoxToxX01.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX01.TabIndex = 333
        Me.pictureBoxToxX01.TabStop = False
        '
        'pictureBoxToxX09
        '
        Me.pictureBoxToxX09.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxToxX09.Image = CType(resources.GetObject("pictureBoxToxX09.Image"), System.Drawing.Image)
        Me.pictureBoxToxX09.Location = New System.Drawing.Point(16, 104)
        Me.pictureBoxToxX09.Name = "pictureBoxToxX09"
        Me.pictureBoxToxX09.Size = New System.Drawing.Size(69, 85)
        Me.pictureBoxToxX09.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBoxToxX09.TabIndex = 342
        Me.pictureBoxToxX09.TabStop = False
        '
        'DwellTimer
        '
        Me.DwellTimer.Interval = 2000
        '
        'grpAlarmLog
        '
        Me.grpAlarmLog.Controls.Add(Me.lstEventLog)
        Me.grpAlarmLog.Controls.Add(Me.Label4)
        Me.grpAlarmLog.Location = New System.Drawing.Point(480, 8)
        Me.grpAlarmLog.Name = "grpAlarmLog"
        Me.grpAlarmLog.Size = New System.Drawing.Size(528, 448)
        Me.grpAlarmLog.TabIndex = 344
        Me.grpAlarmLog.TabStop = False
        '
        'lstEventLog
        '
        Me.lstEventLog.BackColor = System.Drawing.SystemColors.Window
        Me.lstEventLog.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEventLog.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstEventLog.HorizontalScrollbar = True
        Me.lstEventLog.ItemHeight = 11
        Me.lstEventLog.Items.AddRange(New Object() {"SAMPLE SCREEN ONLY (TO BE RELEASED)", "04/27/05 11:35:04 AM : System Start", "04/27/05 11:35:09 AM : Alpha MTX 1 ONLINE", "04/27/05 11:35:09 AM : Alpha MTX 2 ONLINE", "04/27/05 11:35:09 AM : Alpha MTX 3 ONLINE", "04/27/05 11:35:09 AM : Alpha MTX 4 ONLINE", "04/27/05 11:35:09 AM : Alpha MTX 5 ONLINE"})
        Me.lstEventLog.Location = New System.Drawing.Point(16, 40)
        Me.lstEventLog.Name = "lstEventLog"
        Me.lstEventLog.ScrollAlwaysVisible = True
        Me.lstEventLog.Size = New System.Drawing.Size(496, 378)
        Me.lstEventLog.TabIndex = 346
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 345
        Me.Label4.Text = "Event Summary"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ofdEventLogPreviousSession
        '
        Me.ofdEventLogPreviousSession.DefaultExt = "log"
        Me.ofdEventLogPreviousSession.Filter = "TorleBex Event Log Files|*.log"
        Me.ofdEventLogPreviousSession.InitialDirectory = "C:\"
        Me.ofdEventLogPreviousSession.ReadOnlyChecked = True
        Me.ofdEventLogPreviousSession.Title = "View Previous Session Event Logs"
        '
        'mnuToxXUnit3InstrumentTypeSentry
        '
        Me.mnuToxXUnit3InstrumentTypeSentry.Index = 2
        Me.mnuToxXUnit3InstrumentTypeSentry.Text = "Sentry"
        '
        'Map
        '
        Me.AllowDrop = True
        Me.C1SizerLight1.SetAutoResize(Me, True)
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1018, 687)
        Me.Controls.Add(Me.grpAlarmLog)
        Me.Controls.Add(Me.grpOverview)
        Me.Controls.Add(Me.grpDetails)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.grpStatus)
        Me.Controls.Add(Me.grpLocations)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu
        Me.Name = "Map"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Torlebex"
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLocations.ResumeLayout(False)
        CType(Me.AxMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDetails.ResumeLayout(False)
        CType(Me.dataGridSensorData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOverview.ResumeLayout(False)
        Me.grpStatus.ResumeLayout(False)
        Me.grpAlarmLog.ResumeLayout(False)
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
