' Handles the map form's menu commands and its shutdown, and turns polled instrument data into
' operational log entries only when something has changed. Each Update routine maps a gateway
' number to a unit id, builds a key that pairs a device with its newly seen state, and asks a
' shared status collection whether that exact pair is already stored. If the pair is not stored,
' the routine reads the previous state, logs either a first-seen or a from-to message through
' ActionEvent.Instance.Log, and stores the new pair. The sensor, battery and fault routines skip
' instruments whose vStatusCurrentSafeCom entry is Disabled, ENet Error or Comm Error, and the
' RSSI routine requires Enabled, so UpdateStatusEventLog should record an instrument's status
' before they run. The logging and reset routines all do nothing while vStartup is False.
Option Strict Off
Option Explicit On 

Imports Torlebex.EventLog

Partial Public Class Map
    Inherits System.Windows.Forms.Form
#Region "Private Class Members"
#End Region

    '  ===  Action Events  ===
    '  ===  Keyboard entry  ===
    Private Sub mnuBravoTriggerClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBravoTriggerClear.Click
        ' Writes fixed alarm flags and gas values to the gateway 2 instrument 1 tags. Each value
        ' is passed as text, and OPCWrite receives them in this order.
        Call OPCWrite("Prolinx2.Tags.ToxX_01_Alarm", "False")
        Call OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Alarm1", "False")
        Call OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Gas_Value", "0.0")
        Call OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Alarm1", "False")
        Call OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Gas_Value", "0.4")
    End Sub
    Private Sub mnuENetErrorSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuENetErrorSet.Click
        ' Only index 1 of vEnetError is touched, so only the first gateway's flag is set here; the
        ' clear handler below resets the same slot.
        vEnetError(1) = True
    End Sub
    Private Sub mnuENetErrorClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuENetErrorClear.Click
        vEnetError(1) = False
    End Sub

    '  ===  Logo button opens the company web site  ===
    Private Sub ELRONEXLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ELRONEXLogo.Click
        ' Starts the xdg-open utility with the address as its argument, so the desktop's default
        ' handler opens the page rather than the form itself.
        System.Diagnostics.Process.Start("xdg-open", "http://www.vendor.example")
    End Sub

    '  ===  Help > Manual refers to the instruction manual  ===
    Private Sub mnuManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only shows a notice box; no file or document is opened.
        MessageBox.Show("Consult the TORLEBEX Instruction Manual", "Notice")
    End Sub

    ' Demo
    Private Sub mnuToxXUnit3RSSIHi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit3RSSIHi.Click
        ' Against the below-80 test in UpdateRSSIEventLog, a signal of 80 is not below the
        ' threshold and counts as GOOD.
        Call OPCWrite("Prolinx1.Tags.ToxX_03_RSSI", "80")
    End Sub
    Private Sub mnuToxXUnit3RSSILow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit3RSSILow.Click
        ' A signal of 65 falls below 80, so UpdateRSSIEventLog would class it as LOW.
        Call OPCWrite("Prolinx1.Tags.ToxX_03_RSSI", "65")
    End Sub
    Private Sub mnuToxXUnit3InstrumentTypeMTX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit3InstrumentTypeMTX.Click
        ' Each of the three device type handlers writes its own code to the same tag. The handlers
        ' set the Checked flags by hand so that exactly one of the three menu items stays checked.
        Call OPCWrite("Prolinx1.Tags.ToxX_03_Device_Type", "0")
        Me.mnuToxXUnit3InstrumentTypeMTX.Checked = True
        Me.mnuToxXUnit3InstrumentTypeSirius.Checked = False
        Me.mnuToxXUnit3InstrumentTypeSentry.Checked = False
    End Sub
    Private Sub mnuToxXUnit3InstrumentTypeSirius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit3InstrumentTypeSirius.Click
        ' Same tag as the MTX handler with a different code; the check marks are moved to this
        ' item.
        Call OPCWrite("Prolinx1.Tags.ToxX_03_Device_Type", "1")
        Me.mnuToxXUnit3InstrumentTypeMTX.Checked = False
        Me.mnuToxXUnit3InstrumentTypeSirius.Checked = True
        Me.mnuToxXUnit3InstrumentTypeSentry.Checked = False
    End Sub
    Private Sub mnuToxXUnit3InstrumentTypeSentry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit3InstrumentTypeSentry.Click
        ' Same pattern again, moving the single check mark to the Sentry item.
        Call OPCWrite("Prolinx1.Tags.ToxX_03_Device_Type", "8")
        Me.mnuToxXUnit3InstrumentTypeMTX.Checked = False
        Me.mnuToxXUnit3InstrumentTypeSirius.Checked = False
        Me.mnuToxXUnit3InstrumentTypeSentry.Checked = True
    End Sub

    '  ===  Menu Commands  ===
    Private Sub mnuMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMap.Click
        ' The chosen view is recorded per gateway in vActiveView before the display is redrawn, so
        ' each gateway remembers its own view.
        vActiveView(vProlinxNum) = "Map"
        Call ShowMap()
    End Sub
    Private Sub mnuLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLayout.Click
        ' The same per-gateway bookkeeping as the map command, but for the layout image.
        vActiveView(vProlinxNum) = "Image"
        Call ShowImage()
    End Sub
    Private Sub mnuAlarmLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlarmLog.Click
        ' Unlike the map and layout commands, this handler sets the menu checks and group
        ' visibility itself instead of calling a show routine.
        mnuMap.Checked = False
        mnuLayout.Checked = False
        mnuAlarmLog.Checked = True
        grpLocations.Visible = False
        grpAlarmLog.Visible = True
        vActiveView(vProlinxNum) = "Log"
    End Sub
    Private Sub Map_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Turn off map
        On Error Resume Next
        ' On Error Resume Next skips any statement that fails, so a failed map save or close still
        ' lets the OPC disconnect and the termination log entry run. The map file name is the
        ' application path, then the gateway name, then the .ptm extension.
        Call AxMap.SaveMapAs(vAppPath & vProlinx & ".ptm")
        Call AxMap.CloseMap()

        ' Disconnect from OPC Server
        Call DisconnectOPCServer()

        ' Write System Event
        vEventLogText = "TorleBex Session Terminated"
        ' The termination entry is logged as SYSTEM type after the disconnect, so it is the last
        ' step of shutdown.
        ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.SYSTEM, "TorleBex Session Terminated")
    End Sub

    ''' <summary>
    ''' Logs a change in an instrument's general status. The new status comes from
    ''' vToxXStatus(vProlinxNum, toxXNumber), and the last one seen is kept in
    ''' vStatusCurrentSafeCom. Example: stored "Enabled", new "Comm Error": the pair with "Comm
    ''' Error" is absent, CurrentGeneralStatus returns "Enabled", and a WARNING that reads "to Comm
    ''' Error from Enabled" (after FormatMessage) is logged. The new pair is then stored, so the
    ''' next identical poll logs nothing.
    ''' </summary>
    Private Sub UpdateStatusEventLog(ByVal vProlinxNum As Integer, _
                                     ByVal toxXNumber As Integer)
        '----------------------------------------------------------------------------------
        '   Purpose: Update the Operational log if the instruments Status has changed
        '   Inputs :  vProlinxNum, toxXNumber
        '   Date   : 6/7/06

        If vStartup = False Then Exit Sub

        ' The vProlinxNum parameter shadows any member of the same name, so every array lookup
        ' below uses the caller's gateway number.
        Dim vDspStatus As String = ""
        Dim vId As DeviceId
        Dim vKey As DeviceStatusCollection.DeviceStatus
        Dim vChanged As Boolean
        Dim vSystemId As DeviceId.SafeComUnitId

        ' Gateway numbers 1 to 4 map to ALPHA through DELTA; any other number becomes UNKNOWN
        ' instead of failing. The same chain is repeated in the sensor, battery and fault
        ' routines.
        If vProlinxNum = 1 Then
            vSystemId = DeviceId.SafeComUnitId.ALPHA
        ElseIf vProlinxNum = 2 Then
            vSystemId = DeviceId.SafeComUnitId.BRAVO
        ElseIf vProlinxNum = 3 Then
            vSystemId = DeviceId.SafeComUnitId.CHARLE
        ElseIf vProlinxNum = 4 Then
            vSystemId = DeviceId.SafeComUnitId.DELTA
        Else
            vSystemId = DeviceId.SafeComUnitId.UNKNOWN
        End If

        'DeviceId class instance for Log Event creation
        vId = New DeviceId(vSystemId, toxXNumber)
        ' Create DeviceStatus class instance for device general status
        vKey = New DeviceStatusCollection.DeviceStatus(vId, vToxXStatus(vProlinxNum, toxXNumber))

        'Check hash table for a matching entry
        vChanged = False
        ' vChanged ends True only when the new device-and-status pair is not stored, meaning the
        ' status is new or has changed.
        If vStatusCurrentSafeCom.Contains(vKey) Then
            'Yes, the key exists
        Else
            'No, key does not exist
            vChanged = True
        End If

        ' If not in vStatusCurrentSafeCom collection...Add new DeviceStatus class instance
        If vChanged Then
            ' Reached only when the exact device-and-status pair is missing. An empty previous
            ' status means the device has no entry yet, so a first sighting is logged as
            ' INFORMATIONAL; otherwise a WARNING names both the new and the old status.
            vDspStatus = vStatusCurrentSafeCom.CurrentGeneralStatus(vId)
            ' PadLeft(2) right-aligns the instrument number, so 3 becomes " 3" and 12 stays "12",
            ' which keeps the log columns even.
            If vDspStatus = String.Empty Then
                ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.INFORMATIONAL, _
                                         String.Format("SAFECOM: {0} Instrument: {1} - {2} to {3}", _
                                                       FormatSafeComName(vSystemId), _
                                                       toxXNumber.ToString.PadLeft(2), _
                                                       InstrumentTypeDescription(vInstrumentType(vProlinxNum, toxXNumber)), _
                                                       FormatMessage(vToxXStatus(vProlinxNum, toxXNumber))))
            Else
                ' FormatMessage is applied to both the new and the previous status, so the two
                ' sides of "to ... from ..." are worded the same way.
                ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.WARNING, _
                                         String.Format("SAFECOM: {0} Instrument: {1} - {2} to {3} from {4}", _
                                                       FormatSafeComName(vSystemId), _
                                                       toxXNumber.ToString.PadLeft(2), _
                                                       InstrumentTypeDescription(vInstrumentType(vProlinxNum, toxXNumber)), _
                                                       FormatMessage(vToxXStatus(vProlinxNum, toxXNumber)), _
                                                       FormatMessage(vDspStatus)))
            End If

            ' Update Device & DeviceStatus value to vStatusCurrentSafeCom
            vStatusCurrentSafeCom.Update(vId, vKey)

        End If

    End Sub
    ''' <summary>
    ''' Logs the sensor type found in each of the instrument's six sensor slots when it first
    ''' appears or changes, using vStatusCurrentSensor to remember the last type for each slot.
    ''' </summary>
    Public Sub UpdateSensorEventLog(ByVal vProlinxNum As Integer, _
                                    ByVal toxXNumber As Integer)
        '----------------------------------------------------------------------------------
        '   Purpose:  Update the Operational log if a sensors configuration has changed
        '   Inputs :  vProlinxNum, toxXNumber
        '   Date   :  06/08/06

        If vStartup = False Then Exit Sub

        ' The instrument-level vId is used only for the three gate checks; inside the loop it is
        ' replaced by a per-sensor id.
        Dim vDspStatus As String = ""
        Dim vId As DeviceId
        Dim vKey As DeviceStatusSensorCollection.DeviceInitStatus
        Dim vDisableKey As DeviceStatusCollection.DeviceStatus
        Dim vEnetErrorKey As DeviceStatusCollection.DeviceStatus
        Dim vCommErrorKey As DeviceStatusCollection.DeviceStatus
        Dim vChanged As Boolean
        Dim vSystemId As DeviceId.SafeComUnitId
        Dim sensorNumber As Integer

        If vProlinxNum = 1 Then
            vSystemId = DeviceId.SafeComUnitId.ALPHA
        ElseIf vProlinxNum = 2 Then
            vSystemId = DeviceId.SafeComUnitId.BRAVO
        ElseIf vProlinxNum = 3 Then
            vSystemId = DeviceId.SafeComUnitId.CHARLE
        ElseIf vProlinxNum = 4 Then
            vSystemId = DeviceId.SafeComUnitId.DELTA
        Else
            vSystemId = DeviceId.SafeComUnitId.UNKNOWN
        End If

        ' Ignore if TOXX is disabled
        vId = New DeviceId(vSystemId, toxXNumber)
        ' Each gate builds a key from the instrument and a fixed status text and tests for it.
        ' This only works if UpdateStatusEventLog has already stored the instrument's current
        ' status under exactly these strings.
        vDisableKey = New DeviceStatusCollection.DeviceStatus(vId, "Disabled")
        If vStatusCurrentSafeCom.Contains(vDisableKey) Then Exit Sub
        ' Ignore if TOXX is faulted
        vEnetErrorKey = New DeviceStatusCollection.DeviceStatus(vId, "ENet Error")
        If vStatusCurrentSafeCom.Contains(vEnetErrorKey) Then Exit Sub
        ' Ignore if TOXX is faulted
        vCommErrorKey = New DeviceStatusCollection.DeviceStatus(vId, "Comm Error")
        If vStatusCurrentSafeCom.Contains(vCommErrorKey) Then Exit Sub

        ' Sensor slots are counted from 0 to 5 but the arrays are indexed 1 to 6, hence the
        ' sensorNumber + 1 throughout.
        For sensorNumber = 0 To 5

            'Check device type if not "Empty"
            If vDevType(vProlinxNum, toxXNumber, sensorNumber + 1) <> Nothing Then

                'DeviceId class instance for Log Event creation
                vId = New DeviceId(vSystemId, toxXNumber, sensorNumber + 1)
                ' The key pairs the sensor's id with its type text, so a type change makes the key
                ' new even though the sensor id is the same.
                vKey = New DeviceStatusSensorCollection.DeviceInitStatus(vId, vDevType(vProlinxNum, toxXNumber, sensorNumber + 1))

                'Check hash table for a matching entry
                vChanged = False
                If vStatusCurrentSensor.Contains(vKey) Then
                    'Yes, the key exists
                Else
                    'No, key does not exist
                    vChanged = True
                End If

                ' If not in vStatusCurrentTorleBex collection...Add new DeviceStatus class instance
                If vChanged Then
                    ' An empty previous type means this is the first time the slot has been seen,
                    ' so an INFORMATIONAL entry is logged; a different earlier type gives a
                    ' WARNING naming the slot, the new type and the old one.
                    vDspStatus = vStatusCurrentSensor.CurrentGeneralStatus(vId)
                    If vDspStatus = String.Empty Then
                        ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.INFORMATIONAL, _
                                                 String.Format("SAFECOM: {0} Instrument: {1} - {2} Sensor: {3}", _
                                                               FormatSafeComName(vSystemId), _
                                                               toxXNumber.ToString.PadLeft(2), _
                                                               InstrumentTypeDescription(vInstrumentType(vProlinxNum, toxXNumber)), _
                                                               vDevType(vProlinxNum, toxXNumber, sensorNumber + 1)))
                    Else
                        ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.WARNING, _
                                                 String.Format("SAFECOM: {0} Instrument: {1} - {2} Sensor: {3} Type: {4} from {5}", _
                                                               FormatSafeComName(vSystemId), _
                                                               toxXNumber.ToString.PadLeft(2), _
                                                               InstrumentTypeDescription(vInstrumentType(vProlinxNum, toxXNumber)), _
                                                               sensorNumber + 1, _
                                                               vDevType(vProlinxNum, toxXNumber, sensorNumber + 1), _
                                                               vDspStatus))
                    End If

                    ' Update Device & DeviceStatus value to vStatusCurrentSensor
                    vStatusCurrentSensor.Update(vId, vKey)

                End If

            End If

        Next sensorNumber

    End Sub
    ''' <summary>
    ''' Logs an instrument's signal strength as GOOD or LOW and logs again only when that class
    ''' changes, tracking the last class in vStatusCurrentToxMTXRSSI.
    ''' </summary>
    Public Sub UpdateRSSIEventLog(ByVal Prolinx As Integer, _
                                  ByVal ToxX As Integer)
        If vStartup = False Then Exit Sub

        Dim newRssiStatus As DeviceStatusRSSICollection.DeviceRSSIStatus.RSSIStatusId = DeviceStatusRSSICollection.DeviceRSSIStatus.RSSIStatusId.GOOD
        ' CDbl converts the stored signal text and throws on text that is not numeric. The
        ' threshold is strict: 80 stays GOOD and 79.9 becomes LOW.
        If CDbl(vDevSignal(Prolinx, ToxX)) < 80 Then newRssiStatus = DeviceStatusRSSICollection.DeviceRSSIStatus.RSSIStatusId.LOW

        ' The system of the gateway given, as the other event log routines work it out: 1 is ALPHA
        ' to 4 DELTA.
        Dim vSystemId As DeviceId.SafeComUnitId = CType(Prolinx, DeviceId.SafeComUnitId)
        'DeviceId class instance for Log Event creation
        Dim vId As DeviceId = New DeviceId(vSystemId, ToxX)

        ' Only log instruments that are enabled
        Dim vKey As DeviceStatusCollection.DeviceStatus = New DeviceStatusCollection.DeviceStatus(vId, "Enabled")
        ' The instrument must have its status stored as exactly "Enabled"; any other status, or no
        ' status yet, suppresses RSSI logging.
        If Not vStatusCurrentSafeCom.Contains(vKey) Then Exit Sub

        'Check hash table for a matching entry
        Dim vNewKey As DeviceStatusRSSICollection.DeviceRSSIStatus = New DeviceStatusRSSICollection.DeviceRSSIStatus(vId, newRssiStatus)
        ' The key pairs the device with the GOOD or LOW class rather than the raw number, so small
        ' swings within one class produce no log entries.
        Dim vChanged As Boolean = False
        If vStatusCurrentToxMTXRSSI.Contains(vNewKey) Then
            'Yes, the key exists
        Else
            'No, key does not exist
            vChanged = True
        End If

        If vChanged Then
            ' A first reading is logged as ERROR whatever its class, while later class changes use
            ' SIGNAL_CHANGE with both the old and the new class.
            Dim currentRssiStatus As String = vStatusCurrentToxMTXRSSI.CurrentGeneralStatus(vId)
            If currentRssiStatus = String.Empty Then
                ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.ERROR, _
                                           String.Format("SAFECOM: {0} Instrument: {1} - {2} at {3} signal strength", _
                                                         FormatSafeComName(vSystemId), _
                                                         ToxX.ToString.PadLeft(2), _
                                                         InstrumentTypeDescription(vInstrumentType(Prolinx, ToxX)), _
                                                         ToTitleCase(newRssiStatus.ToString)))
            Else
                ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.SIGNAL_CHANGE, _
                                           String.Format("SAFECOM: {0} Instrument: {1} - {2} at {3} signal strength from {4} signal strength", _
                                                         FormatSafeComName(vSystemId), _
                                                         ToxX.ToString.PadLeft(2), _
                                                         InstrumentTypeDescription(vInstrumentType(Prolinx, ToxX)), _
                                                         ToTitleCase(newRssiStatus.ToString), _
                                                         ToTitleCase(currentRssiStatus)))
            End If

            ' Update Device & DeviceStatus value to vStatusCurrentToxMTX
            vStatusCurrentToxMTXRSSI.Update(vId, vNewKey)
        End If


    End Sub
    ''' <summary>
    ''' Classifies the instrument's battery reading as LOW, MIDDLE or NORMAL and logs only when that
    ''' class changes, keeping the last class in vStatusCurrentToxMTXBattery.
    ''' </summary>
    Public Sub UpdateBatteryEventLog(ByVal vProlinxNum As Integer, _
                                     ByVal vToxXNum As Integer)
        '----------------------------------------------------------------------------------
        '   Purpose:  Update the Operational log if a sensors battery condition has changed
        '   Inputs :  Prolinx Id, Toxx Id
        '   Date   :  06/13/06

        If vStartup = False Then Exit Sub

        Dim vId As DeviceId
        Dim vKey As DeviceStatusBatteryCollection.DeviceBatteryStatus
        Dim vDisableKey As DeviceStatusCollection.DeviceStatus
        Dim vEnetErrorKey As DeviceStatusCollection.DeviceStatus
        Dim vCommErrorKey As DeviceStatusCollection.DeviceStatus
        Dim vChanged As Boolean
        Dim vSystemId As DeviceId.SafeComUnitId

        If vProlinxNum = 1 Then
            vSystemId = DeviceId.SafeComUnitId.ALPHA
        ElseIf vProlinxNum = 2 Then
            vSystemId = DeviceId.SafeComUnitId.BRAVO
        ElseIf vProlinxNum = 3 Then
            vSystemId = DeviceId.SafeComUnitId.CHARLE
        ElseIf vProlinxNum = 4 Then
            vSystemId = DeviceId.SafeComUnitId.DELTA
        Else
            vSystemId = DeviceId.SafeComUnitId.UNKNOWN
        End If

        ' Ignore if TOXX is disabled
        vId = New DeviceId(vSystemId, vToxXNum)
        vDisableKey = New DeviceStatusCollection.DeviceStatus(vId, "Disabled")
        If vStatusCurrentSafeCom.Contains(vDisableKey) Then Exit Sub
        ' Ignore if TOXX is faulted
        vEnetErrorKey = New DeviceStatusCollection.DeviceStatus(vId, "ENet Error")
        If vStatusCurrentSafeCom.Contains(vEnetErrorKey) Then Exit Sub
        ' Ignore if TOXX is faulted
        vCommErrorKey = New DeviceStatusCollection.DeviceStatus(vId, "Comm Error")
        If vStatusCurrentSafeCom.Contains(vCommErrorKey) Then Exit Sub

        'Observe new battery condition
        Dim batteryState As DeviceStatusBatteryCollection.DeviceBatteryStatus.BatteryStatusId = DeviceStatusBatteryCollection.DeviceBatteryStatus.BatteryStatusId.NORMAL
        ' Order matters: LOW is tested first, so a reading below both limits is LOW, a reading
        ' from BATT_LOW up to just under BATT_MID is MIDDLE, and anything else stays NORMAL. This
        ' relies on BATT_LOW being no greater than BATT_MID. CDbl throws if the stored reading is
        ' not numeric.
        If CDbl(vDevBattery(vProlinxNum, vToxXNum)) < BATT_LOW Then
            batteryState = DeviceStatusBatteryCollection.DeviceBatteryStatus.BatteryStatusId.LOW
        ElseIf CDbl(vDevBattery(vProlinxNum, vToxXNum)) < BATT_MID Then
            batteryState = DeviceStatusBatteryCollection.DeviceBatteryStatus.BatteryStatusId.MIDDLE
        End If

        ' If not in vStatusCurrentTorleBex collection...Add new DeviceStatus class instance
        vKey = New DeviceStatusBatteryCollection.DeviceBatteryStatus(vId, batteryState)

        'Check hash table for a matching entry
        vChanged = False
        ' The key holds the class, not the raw reading, so only a move across BATT_LOW or BATT_MID
        ' counts as a change.
        If vStatusCurrentToxMTXBattery.Contains(vKey) Then
            'Yes, the key exists
        Else
            'No, key does not exist
            vChanged = True
        End If

        If vChanged Then
            Dim vDspStatus As String = vStatusCurrentToxMTXBattery.CurrentGeneralStatus(vId)
            ' A first reading logs as BATTERY; a later class change logs as BATTERY_CHANGE with
            ' both classes in title case, for example "at Low power from Normal power".
            If vDspStatus = String.Empty Then
                ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.BATTERY, _
                                         String.Format("SAFECOM: {0} Instrument: {1} - {2} at {3} power", _
                                         FormatSafeComName(vSystemId), _
                                         vToxXNum.ToString.PadLeft(2), _
                                         InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum)), _
                                         ToTitleCase(batteryState.ToString)))
            Else
                ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.BATTERY_CHANGE, _
                                         String.Format("SAFECOM: {0} Instrument: {1} - {2} at {3} power from {4} power", _
                                         FormatSafeComName(vSystemId), _
                                         vToxXNum.ToString.PadLeft(2), _
                                         InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum)), _
                                         ToTitleCase(batteryState.ToString), _
                                         ToTitleCase(vDspStatus)))
            End If

            ' Update Device & DeviceStatus value to vStatusCurrentToxMTX
            vStatusCurrentToxMTXBattery.Update(vId, vKey)
        End If
    End Sub
    ''' <summary>
    ''' Checks five fault flags on each of six sensors, 30 checks in all, and logs a fault when it
    ''' becomes "True" or when a known fault returns to "False". The last reply for each sensor and
    ''' fault pair is kept in vStatusCurrentToxMTXFault.
    ''' </summary>
    Public Sub UpdateSensorFaultEventLog(ByVal vProlinxNum As Integer, _
                                         ByVal vToxXNum As Integer)
        '----------------------------------------------------------------------------------
        '   Purpose: Update the Operational log if a sensors Fault condition has changed
        '   Date   : May 29, 2006
        '   Comments:
        '             Faults checked
        '                 Sensor Missing
        '                 Sensor Power
        '                 Sensor Calibration
        '                 Sensor End of Life
        '                 Sensor General Fault

        If vStartup = False Then Exit Sub

        ' vChanged, vOldFaultReply and vId are declared once and overwritten for every sensor and
        ' fault pair, so nothing carries over between checks.
        Dim vId As DeviceId
        Dim vFaultId As DeviceFaultId
        Dim vKey As DeviceStatusFaultCollection.DeviceFaultStatus
        Dim vDisableKey As DeviceStatusCollection.DeviceStatus
        Dim vEnetErrorKey As DeviceStatusCollection.DeviceStatus
        Dim vCommErrorKey As DeviceStatusCollection.DeviceStatus
        Dim vChanged As Boolean
        Dim vOldFaultReply As String = ""
        Dim vSystemId As DeviceId.SafeComUnitId

        If vProlinxNum = 1 Then
            vSystemId = DeviceId.SafeComUnitId.ALPHA
        ElseIf vProlinxNum = 2 Then
            vSystemId = DeviceId.SafeComUnitId.BRAVO
        ElseIf vProlinxNum = 3 Then
            vSystemId = DeviceId.SafeComUnitId.CHARLE
        ElseIf vProlinxNum = 4 Then
            vSystemId = DeviceId.SafeComUnitId.DELTA
        Else
            vSystemId = DeviceId.SafeComUnitId.UNKNOWN
        End If

        ' Ignore if TOXX is disabled
        vId = New DeviceId(vSystemId, vToxXNum)
        vDisableKey = New DeviceStatusCollection.DeviceStatus(vId, "Disabled")
        If vStatusCurrentSafeCom.Contains(vDisableKey) Then Exit Sub
        ' Ignore if TOXX is faulted
        vEnetErrorKey = New DeviceStatusCollection.DeviceStatus(vId, "ENet Error")
        If vStatusCurrentSafeCom.Contains(vEnetErrorKey) Then Exit Sub
        ' Ignore if TOXX is faulted
        vCommErrorKey = New DeviceStatusCollection.DeviceStatus(vId, "Comm Error")
        If vStatusCurrentSafeCom.Contains(vCommErrorKey) Then Exit Sub

        ' Check the sensors
        For SensorNum As Integer = 0 To 5
            ' Check the five sensor faults
            For FaultNum As Integer = 1 To 5

                ' The type, reading and reply are taken from the sensor slot at SensorNum + 1; the
                ' fault reply is the text "True" or "False" that the branches below test for.
                Dim vType As String = vDevType(vProlinxNum, vToxXNum, SensorNum + 1)
                Dim vValue As String = vDevValue(vProlinxNum, vToxXNum, SensorNum + 1)
                Dim vDevUnit As String = vDevUnits(vProlinxNum, vToxXNum, SensorNum + 1)
                Dim vFault As DeviceFaultId.FaultType = DeviceFaultId.FaultType.UNKNOWN
                Dim vReply As String = vDevFaultType(vProlinxNum, vToxXNum, SensorNum + 1, FaultNum)
                ' FaultNum is matched against the five fault constants; a number that matches none
                ' keeps the UNKNOWN fault type.
                If FaultNum = MISSING_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_MISSING
                If FaultNum = POWER_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_POWER
                If FaultNum = CAL_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_CALIBRATION
                If FaultNum = EOL_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_END_OF_LIFE
                If FaultNum = GEN_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_GENERAL_FAULT

                ' Check for a sensor that is not disabled
                If vDevStatus(vProlinxNum, vToxXNum, SensorNum + 1, 0) <> "Disable" Then

                    'DeviceId class instance for Log Event creation
                    vId = New DeviceId(vSystemId, vToxXNum, SensorNum + 1)

                    ' If not in vStatusCurrentTorleBex collection...Add new DeviceStatus class instance
                    vFaultId = New DeviceFaultId(vId, vFault)
                    ' The key pairs the fault id with the reply text, so the same fault changing
                    ' from "False" to "True" produces a new key.
                    vKey = New DeviceStatusFaultCollection.DeviceFaultStatus(vFaultId, vReply)

                    'Check hash table for a matching entry
                    vChanged = False
                    If vStatusCurrentToxMTXFault.Contains(vKey) Then
                        'Key exist
                    Else
                        'Key Does not exist yet in collection ( first meet of condition within Alarm log )
                        vChanged = True
                    End If

                    ' The previous reply is also compared directly, so vChanged is set whenever
                    ' the stored and the new replies differ, not only when the key is missing.
                    vOldFaultReply = vStatusCurrentToxMTXFault.CurrentGeneralFaultStatus(vFaultId)
                    If Not vOldFaultReply = vReply Then
                        vChanged = True
                    End If

                    ' The new reply is stored before anything is logged. A "True" that arrives
                    ' while the instrument is in "Sleep Mode" is therefore recorded but not
                    ' logged, and it will not be logged later unless the reply changes again.
                    If vChanged Then
                        ' Update Device & DeviceStatus value to vStatusCurrentToxMTX

                        vStatusCurrentToxMTXFault.Update(vFaultId, vKey)

                        ' Return to normal is logged only when an earlier reply exists. A first
                        ' "False" for a pair with no stored reply ("") is stored without any
                        ' entry. Example: "" then "True" logs the Detail entry and sounds the
                        ' alarm; "True" then "False" logs the Normal entry.
                        If vReply = "False" And vOldFaultReply <> "" Then
                            ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.SENSOR_FAULT, _
                                                     String.Format("SAFECOM: {0} Instrument: {1} - {2} Sensor: {3} Type: {4} Action: {5} Normal", _
                                                                   FormatSafeComName(vSystemId), _
                                                                   vToxXNum.ToString.PadLeft(2), _
                                                                   InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum)), _
                                                                   SensorNum + 1, _
                                                                   vType, _
                                                                   FormatFaultMessage(vFault)))
                        End If
                        ' If the fault is activated and the instrument is not in SLEEP mode
                        If vReply = "True" And vToxXStatus(vProlinxNum, vToxXNum) <> "Sleep Mode" Then
                            ' Replies other than "True" and "False" are stored by the update above
                            ' but reach neither log branch.
                            ActionEvent.Instance.Log(Torlebex.Action.TypeEnum.SENSOR_FAULT, _
                                                     String.Format("SAFECOM: {0} Instrument: {1} - {2} Sensor: {3} Type: {4} Detail: {5}", _
                                                                   FormatSafeComName(vSystemId), _
                                                                   vToxXNum.ToString.PadLeft(2), _
                                                                   InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum)), _
                                                                   SensorNum + 1, _
                                                                   vType, _
                                                                   FormatFaultMessage(vFault)))
                            If vReply = "True" Then
                                ' The audible alert plays once, when the new "True" reply is
                                ' logged, not on every poll, because an unchanged "True" leaves
                                ' vChanged False.
                                PlayAudioError()
                            End If
                        End If
                    End If

                End If
            Next FaultNum 'Next sensor fault

        Next SensorNum

    End Sub

    ''' <summary>
    ''' Resets the stored alarm replies of three alarms on each of six sensors to an empty string,
    ''' so the next report for each one counts as a first sighting. vSystemId and vToxXNum are not
    ''' parameters here; their current values choose the instrument.
    ''' </summary>
    Public Sub RemoveSensorAlarmEvent()
        If vStartup = False Then Exit Sub

        For SensorNum As Integer = 0 To 5
            For AlarmNum As Integer = 1 To 3
                ' Alarm numbers run from 1 to 3 and sensors are addressed as 1 to 6 through
                ' SensorNum + 1.
                Dim vId As AlarmId = New AlarmId(New DeviceId(vSystemId, vToxXNum, SensorNum + 1), AlarmNum)
                Dim vKey As DeviceStatusAlarmCollection.DeviceAlarmStatus = New DeviceStatusAlarmCollection.DeviceAlarmStatus(vId, "")
                Dim vChanged As Boolean = False
                If vStatusCurrentToxMTXAlarm.Contains(vKey) Then
                    'Key exist
                Else
                    'Key Does not exist yet in collection ( first meet of condition within Alarm log )
                    vChanged = True
                End If
                ' The previous reply is held in an Object, so with Option Strict Off its
                ' comparison with "" is resolved at run time.
                Dim vOldAlarmReply As Object = vStatusCurrentToxMTXAlarm.CurrentGeneralAlarmStatus(vId)
                If vOldAlarmReply <> "" Then
                    vChanged = True
                End If

                ' Update runs when an empty entry is missing or the stored reply is not empty,
                ' which leaves every alarm entry holding an empty reply.
                If vChanged Then
                    vStatusCurrentToxMTXAlarm.Update(vId, vKey)
                End If
            Next AlarmNum
        Next SensorNum
    End Sub
    ''' <summary>
    ''' Resets the stored reply of all five faults on all six sensors to an empty string, using the
    ''' same fault number mapping as UpdateSensorFaultEventLog. The instrument is chosen by the
    ''' current vSystemId and vToxXNum.
    ''' </summary>
    Public Sub RemoveSensorFaultEvent()
        If vStartup = False Then Exit Sub
        For SensorNum As Integer = 0 To 5
            For FaultNum As Integer = 1 To 5
                Dim vFault As DeviceFaultId.FaultType = DeviceFaultId.FaultType.UNKNOWN
                If FaultNum = MISSING_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_MISSING
                If FaultNum = POWER_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_POWER
                If FaultNum = CAL_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_CALIBRATION
                If FaultNum = EOL_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_END_OF_LIFE
                If FaultNum = GEN_FAULT Then vFault = DeviceFaultId.FaultType.SENSOR_GENERAL_FAULT
                Dim vFaultId As DeviceFaultId = New DeviceFaultId( _
                        New DeviceId(vSystemId, vToxXNum, SensorNum + 1), _
                        vFault)
                ' The key uses an empty reply, so Contains finds it only for pairs that are
                ' already reset.
                Dim vKey As DeviceStatusFaultCollection.DeviceFaultStatus = New DeviceStatusFaultCollection.DeviceFaultStatus(vFaultId, "")
                Dim vChanged As Boolean = False
                If vStatusCurrentToxMTXFault.Contains(vKey) Then
                    'Key exist
                Else
                    'Key Does not exist yet in collection ( first meet of condition within Alarm log )
                    vChanged = True
                End If
                ' If CurrentGeneralFaultStatus then returns the empty reply, a following "False"
                ' in UpdateSensorFaultEventLog is stored without a Normal entry, and a following
                ' "True" is logged as a new fault.
                Dim vOldFaultReply As String = vStatusCurrentToxMTXFault.CurrentGeneralFaultStatus(vFaultId)
                If Not vOldFaultReply = "" Then
                    vChanged = True
                End If

                ' After this update, all 30 fault entries for the instrument hold an empty reply.
                If vChanged Then
                    ' Update Device & DeviceStatus value to vStatusCurrentToxMTX
                    vStatusCurrentToxMTXFault.Update(vFaultId, vKey)
                End If
            Next
        Next
    End Sub

End Class
