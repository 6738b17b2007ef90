' Declares the map form's controls and per-form state, and its constructor connects the form to
' the application's shared action log. Construction runs in a fixed order: the base form, then
' InitializeComponent to build the controls, then fresh shared status collections for each kind of
' device status, then an emptied event list, then a subscription of OnLogChange to the LogChange
' event of the ActionEvent singleton, and finally a SYSTEM entry recording the session start. The
' six status collections are Shared, so every Map instance works on the same ones, and each
' construction replaces them. Dispose releases the designer's component container before handing
' off to the base form.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Data.OleDb
Imports System.Web.Services.Protocols
Imports System.ComponentModel

Partial Public Class Map
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents, like the other controls, so handlers can bind to its events with
    ''' Handles clauses; the constructor clears its items before the first log entry is written.
    ''' </summary>
    Friend WithEvents lstEventLog As System.Windows.Forms.ListBox

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The sequence matters: controls must exist before lstEventLog is touched, and the collections
    ''' are replaced before any logging can reach this form.
    ''' </summary>
    Sub New()
        ' Runs the base Form constructor, and then the field initializers below, such as
        ' vDataTable and frmStartup, before the body continues.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        vStatusCurrentSafeCom = New EventLog.DeviceStatusCollection
        ' Each device status kind (alarm, fault, battery, RSSI, sensor) gets its own typed
        ' collection. Because the fields are Shared, building a second Map discards whatever the
        ' first one had gathered.
        vStatusCurrentToxMTXAlarm = New EventLog.DeviceStatusAlarmCollection
        vStatusCurrentToxMTXFault = New EventLog.DeviceStatusFaultCollection
        vStatusCurrentToxMTXBattery = New EventLog.DeviceStatusBatteryCollection
        vStatusCurrentToxMTXRSSI = New EventLog.DeviceStatusRSSICollection
        vStatusCurrentSensor = New EventLog.DeviceStatusSensorCollection

        'Log a start
        lstEventLog.Items.Clear()

        ' The handler is attached before the first Log call. Any LogChange raised by the
        ' session-start message is therefore already routed to OnLogChange. The ActionEvent
        ' singleton then keeps a reference to this form through the delegate.
        AddHandler ActionEvent.Instance.LogChange, AddressOf OnLogChange

        ' This is the first entry of the session, written with the SYSTEM action type.
        ActionEvent.Instance.Log(Action.TypeEnum.SYSTEM, "TorleBex Session Initiated")
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Other managed components are released only on an explicit Dispose call (disposing =
        ' True), not during finalization.
        If disposing Then
            ' components stays Nothing when the designer created no container-owned components, so
            ' the check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, whichever branch was taken, so the form's own handle and
        ' controls are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Signal, Battery and ProgressBar are progress bars.
    ''' </summary>
    Friend WithEvents Signal As System.Windows.Forms.ProgressBar
    Friend WithEvents grpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents SignalBox As System.Windows.Forms.PictureBox
    Friend WithEvents SignalBoxLow As System.Windows.Forms.PictureBox
    Friend WithEvents mnuToxXUnit3RSSI As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit3RSSIHi As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Sixteen pictureBoxToxX boxes, numbered 01 to 16, pair by number with the sixteen
    ''' labelToxXNumber labels.
    ''' </summary>
    Friend WithEvents pictureBoxToxX12 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuToxXUnit3RSSILow As System.Windows.Forms.MenuItem
    Friend WithEvents labelToxXNumber10 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxToxX04 As System.Windows.Forms.PictureBox
    Friend WithEvents UnitStatusLabel As System.Windows.Forms.Label
    Friend WithEvents grpAlarmLog As System.Windows.Forms.GroupBox
    Friend WithEvents labelToxXNumber11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Wraps an ActiveX map control through its generated Ax interop class, so its events bind like
    ''' those of any other control.
    ''' </summary>
    Friend WithEvents AxMap As AxMapPoint.AxMappointControl
    Friend WithEvents lblTransmit As System.Windows.Forms.Label
    Friend WithEvents dataGridSensorData As System.Windows.Forms.DataGrid
    ''' <summary>
    ''' Set/Clear menu pairs, such as this one under mnuToxXUnit3Comm, exist for each unit
    ''' condition: alarm, fault, comm, ENet error and Bravo trigger.
    ''' </summary>
    Friend WithEvents mnuToxXUnit3CommClear As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit3CommSet As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1SizerLight1 As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents pictureBoxToxX03 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxToxX13 As System.Windows.Forms.PictureBox
    Friend WithEvents labelToxXNumber12 As System.Windows.Forms.Label
    Friend WithEvents mnuToxXUnit3Comm As System.Windows.Forms.MenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mnuToxXUnit2AlarmClear As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' UpdateTimer and DwellTimer are separate Windows Forms timers. Their Tick events fire on the
    ''' UI thread, so their handlers may update controls directly.
    ''' </summary>
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents mnuToxXUnit2AlarmSet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit3InstrumentTypeSentry As System.Windows.Forms.MenuItem
    Friend WithEvents pictureBoxToxX11 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxToxX05 As System.Windows.Forms.PictureBox
    Friend WithEvents labelToxXNumber01 As System.Windows.Forms.Label
    Friend WithEvents labelToxXNumber09 As System.Windows.Forms.Label
    Friend WithEvents mnuToxXUnit2Alarm As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Friend WithEvents pictureBoxToxX16 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuENetErrorClear As System.Windows.Forms.MenuItem
    Friend WithEvents pictureBoxToxX02 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuENetErrorSet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuENetError As System.Windows.Forms.MenuItem
    Friend WithEvents pictureBoxToxX15 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuBravoTriggerClear As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBravoTriggerSet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBravoTrigger As System.Windows.Forms.MenuItem
    Friend WithEvents labelToxXNumber13 As System.Windows.Forms.Label
    Friend WithEvents mnuToxXUnit3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1AlarmClear As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1AlarmSet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1GPSDisable As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1GPSLoc2 As System.Windows.Forms.MenuItem
    Friend WithEvents labelToxXNumber02 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxToxX14 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxToxX10 As System.Windows.Forms.PictureBox
    Friend WithEvents labelToxXNumber14 As System.Windows.Forms.Label
    Friend WithEvents mnuMap As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1GPSLoc1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1GPS As System.Windows.Forms.MenuItem
    Friend WithEvents labelToxXNumber07 As System.Windows.Forms.Label
    Friend WithEvents mnuToxXUnit1FaultClear As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1FaultSet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1Fault As System.Windows.Forms.MenuItem
    Friend WithEvents pictureBoxToxX08 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The unit 1 battery menu offers three levels, High, Mid and Low. The BatteryPic,
    ''' BatteryMidPic and BatteryLowPic boxes offer a matching trio of pictures.
    ''' </summary>
    Friend WithEvents mnuToxXUnit1BatteryHigh As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1BatteryMid As System.Windows.Forms.MenuItem
    Friend WithEvents pictureBoxToxX09 As System.Windows.Forms.PictureBox
    Friend WithEvents labelToxXNumber15 As System.Windows.Forms.Label
    Friend WithEvents mnuLayout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1BatteryLow As System.Windows.Forms.MenuItem
    Friend WithEvents pictureBoxToxX07 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuToxXUnit1Battery As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1Alarm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToxXUnit1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBeginSim As System.Windows.Forms.MenuItem
    Friend WithEvents labelToxXNumber03 As System.Windows.Forms.Label
    Friend WithEvents cmdClearMap As System.Windows.Forms.Button
    Friend WithEvents mnuSim As System.Windows.Forms.MenuItem
    Friend WithEvents BatteryMidPic As System.Windows.Forms.PictureBox
    Friend WithEvents mnuToxXUnit3InstrumentType As System.Windows.Forms.MenuItem
    Friend WithEvents cmdZoomAll As System.Windows.Forms.Button
    Friend WithEvents mnuAlarmLog As System.Windows.Forms.MenuItem
    Friend WithEvents labelToxXNumber08 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxToxX06 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The status bar panels declared here are Panel2 through Panel7.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel7 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel6 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents cmdCycle As System.Windows.Forms.Button
    Friend WithEvents mnuToxXUnit3InstrumentTypeMTX As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents labelToxXNumber04 As System.Windows.Forms.Label
    Friend WithEvents labelToxXNumber16 As System.Windows.Forms.Label
    Friend WithEvents cmdAck As System.Windows.Forms.Button
    Friend WithEvents Battery As System.Windows.Forms.ProgressBar
    Friend WithEvents labelToxXNumber06 As System.Windows.Forms.Label
    Friend WithEvents pictureBoxToxX01 As System.Windows.Forms.PictureBox
    Friend WithEvents DwellTimer As System.Windows.Forms.Timer
    Friend WithEvents cmdDetails As System.Windows.Forms.Button
    Friend WithEvents mnuOverview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Its name ties this dialog to viewing the event log of a previous session, alongside
    ''' menuItemViewEventLogHistory.
    ''' </summary>
    Friend WithEvents ofdEventLogPreviousSession As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdZoomIn As System.Windows.Forms.Button
    Friend WithEvents mnuToxXUnit3InstrumentTypeSirius As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents cmdZoomOut As System.Windows.Forms.Button
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents LabelUnitTitleStatus As System.Windows.Forms.Label
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents mnuManual As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProlinx3Name As System.Windows.Forms.Label
    Friend WithEvents cmdFaults As System.Windows.Forms.Button
    Friend WithEvents lblProlinx4Name As System.Windows.Forms.Label
    Friend WithEvents Prolinx3 As System.Windows.Forms.PictureBox
    Friend WithEvents Prolinx4 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxActiveToxX As System.Windows.Forms.PictureBox
    Friend WithEvents BatteryLowPic As System.Windows.Forms.PictureBox
    Friend WithEvents grpLocations As System.Windows.Forms.GroupBox
    Friend WithEvents BatteryPic As System.Windows.Forms.PictureBox
    Friend WithEvents grpDetails As System.Windows.Forms.GroupBox
    Friend WithEvents menuItemViewEventLogHistory As System.Windows.Forms.MenuItem
    Friend WithEvents LabelUnitTitleUnit As System.Windows.Forms.Label
    Friend WithEvents grpOverview As System.Windows.Forms.GroupBox
    Friend WithEvents labelToxXNumber05 As System.Windows.Forms.Label
    Friend WithEvents Status As System.Windows.Forms.Label

#End Region

    ''' <summary>
    ''' One shared set serves the whole application. The constructor reassigns all six fields, so
    ''' they are Nothing only before the first Map is built.
    ''' </summary>
    Private Shared vStatusCurrentSafeCom As EventLog.DeviceStatusCollection
    Private Shared vStatusCurrentToxMTXAlarm As EventLog.DeviceStatusAlarmCollection
    Private Shared vStatusCurrentToxMTXFault As EventLog.DeviceStatusFaultCollection
    Private Shared vStatusCurrentToxMTXBattery As EventLog.DeviceStatusBatteryCollection
    Private Shared vStatusCurrentToxMTXRSSI As EventLog.DeviceStatusRSSICollection
    Private Shared vStatusCurrentSensor As EventLog.DeviceStatusSensorCollection


    ''' <summary>
    ''' The type is nested under EventLog.DeviceId.
    ''' </summary>
    Private vSystemId As EventLog.DeviceId.SafeComUnitId
    ''' <summary>
    ''' vDrag, vMouseX and vMouseY start as False, 0 and 0 and keep drag state and pointer position
    ''' between mouse events.
    ''' </summary>
    Private vDrag As Boolean
    Private vEventLogText As String
    Private vMouseX As Integer
    Private vMouseY As Integer
    ''' <summary>
    ''' vDataRow and vDataCol stay Nothing until assigned; the table they belong to is created with
    ''' the form.
    ''' </summary>
    Private vDataRow As DataRow
    Private vDataCol As DataColumn
    ''' <summary>
    ''' It is created with the table name "ToxX" when the form's fields initialize, before the
    ''' constructor body runs, so it exists but has no columns until some are added.
    ''' </summary>
    Private vDataTable As New DataTable("ToxX")
    ''' <summary>
    ''' The counter starts at 0 with each new form.
    ''' </summary>
    Private vTock As Integer = 0
    ''' <summary>
    ''' A new AboutForm is built with every Map, but it is not shown here.
    ''' </summary>
    Private frmStartup As New AboutForm()
    ''' <summary>
    ''' A VB array bound of 4 gives five elements, indices 0 through 4, all False at first.
    ''' </summary>
    Private vInitRestore(4) As Boolean
    ''' <summary>
    ''' data and command are public and uninitialized, so they read Nothing until a caller sets
    ''' them.
    ''' </summary>
    Public data As String
    Public command As String
    ''' <summary>
    ''' The ToolTip is created with the form and has no tips assigned until texts are set for
    ''' specific controls.
    ''' </summary>
    Private toolTip1 As New System.Windows.Forms.ToolTip
End Class
