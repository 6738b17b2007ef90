' Each tick of UpdateTimer scans one SafeCom unit, taken in turn from 1 to 4 through
' vProlinxScanned. The scan turns the polled values in the shared arrays, indexed by unit,
' instrument 1-16 and sensor 1-6, into status strings for display and event-log entries.
' UpdateAllStatus first derives each instrument's status through UpdateToxXStatus, then folds each
' sensor's three alarm levels and the instrument's communication state into the sensor's summary
' slot 0, then calls the per-instrument logging routines, and finally UpdateSystemStatusEventLog
' for the unit itself. The logging routines compare each new status with what the vStatusCurrent
' collections report and write an entry only on change, so repeated scans of an unchanged state
' add nothing. The scan and logging routines return at once until vStartup is True, and the
' remaining handlers switch the displayed unit, open earlier log files or the manual, and append
' new log lines to the on-screen list.
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Net.Sockets
Imports System.Globalization
Imports stdole
Imports System.Runtime.InteropServices


Partial Public Class Map
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Logs changes in the three alarm levels of each sensor on one instrument. The levels come
    ''' from vDevStatus slots 1-3 as the strings "True" or "False" and are keyed in
    ''' vStatusCurrentToxMTXAlarm by unit, instrument, sensor and level number.
    ''' </summary>
    Public Sub UpdateSensorAlarmLevelEventLog(ByVal vProlinxNum As Integer, ByVal vToxXNum As Integer)
        Dim DeviceAlmStat As EventLog.DeviceStatusAlarmCollection.DeviceAlarmStatus
        Dim DeviceAlmId As EventLog.AlarmId
        Dim DeviceId As EventLog.DeviceId
        Dim vSensorNum As Integer
        Dim vDevAlmNum As Integer
        Dim vDevType As String
        Dim vDevValue As String
        Dim vDevAlm1 As String
        Dim vDevAlm2 As String
        Dim vDevAlm3 As String
        Dim vDevUnits As String
        Dim alarmlevel As String
        Dim currentalarmlevel As System.Object
        Dim newalarm As Boolean

        If vStartup = False Then Exit Sub
        Dim vSafeComUnitId As EventLog.DeviceId.SafeComUnitId
        ' Unit numbers 1-4 map to their unit ids; any other number, such as 0, becomes UNKNOWN,
        ' which FormatSafeComName prints as a fixed text instead of a label name.
        If vProlinxNum = 1 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.ALPHA
        ElseIf vProlinxNum = 2 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.BRAVO
        ElseIf vProlinxNum = 3 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.CHARLE
        ElseIf vProlinxNum = 4 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.DELTA
        Else
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.UNKNOWN
        End If

        For vSensorNum = 1 To 6
            For vDevAlmNum = 1 To 3
                ' The device fields do not depend on the level number, so the three passes of the
                ' inner loop read the same values.
                vDevType = Main.vDevType(vProlinxNum, vToxXNum, vSensorNum)
                vDevValue = Main.vDevValue(vProlinxNum, vToxXNum, vSensorNum)
                vDevUnits = Main.vDevUnits(vProlinxNum, vToxXNum, vSensorNum)
                vDevAlm1 = Main.vDevAlm1(vProlinxNum, vToxXNum, vSensorNum)
                vDevAlm2 = Main.vDevAlm2(vProlinxNum, vToxXNum, vSensorNum)
                vDevAlm3 = Main.vDevAlm3(vProlinxNum, vToxXNum, vSensorNum)
                alarmlevel = vDevStatus(vProlinxNum, vToxXNum, vSensorNum, vDevAlmNum)

                ' In Visual Basic a string compared with Nothing treats an empty string as equal
                ' to it. A sensor with any blank field, such as one whose set points
                ' UpdateAllStatus cleared for an empty value, is therefore skipped, and its level
                ' entries stay as they were.
                If vDevType <> Nothing AndAlso vDevValue <> Nothing AndAlso vDevUnits <> Nothing AndAlso vDevAlm1 <> Nothing AndAlso vDevAlm2 <> Nothing AndAlso vDevAlm3 <> Nothing Then
                    DeviceId = New EventLog.DeviceId(vSafeComUnitId, vToxXNum, vSensorNum)
                    DeviceAlmId = New EventLog.AlarmId(DeviceId, vDevAlmNum)
                    DeviceAlmStat = New EventLog.DeviceStatusAlarmCollection.DeviceAlarmStatus(DeviceAlmId, alarmlevel)
                    ' newalarm is True when the collection does not report holding this exact
                    ' id-and-level status.
                    newalarm = False
                    If Not vStatusCurrentToxMTXAlarm.Contains(DeviceAlmStat) Then
                        newalarm = True
                    End If
                    currentalarmlevel = vStatusCurrentToxMTXAlarm.CurrentGeneralAlarmStatus(DeviceAlmId)

                    ' The branches are tried in order. An id with no stored level that reads
                    ' "False" is stored without a log entry, so a healthy sensor's first sighting
                    ' writes nothing. A new "True" is logged as Alarm, stored and sounded unless
                    ' the instrument is in Sleep Mode. In that case nothing is stored, so the
                    ' check matches again on later scans and the alarm is logged once sleep ends.
                    ' A new "False" for an id that already has a level is logged as Normal; for
                    ' example, a stored "True" followed by a reading of "False" gives a Normal
                    ' entry.
                    If currentalarmlevel = String.Empty And alarmlevel = "False" Then
                        'Clear alarm
                        vStatusCurrentToxMTXAlarm.Update(DeviceAlmId, DeviceAlmStat)

                    ElseIf newalarm = True And alarmlevel = "True" And vToxXStatus(vProlinxNum, vToxXNum) <> "Sleep Mode" Then

                        ' The entry holds the unit's label name, the instrument number padded to
                        ' two characters (7 becomes " 7"), its type description, and the sensor's
                        ' type, value, set points and units, ending with the level number and the
                        ' word Alarm.
                        ActionEvent.Instance.Log(Action.TypeEnum.ALARM, String.Format("SAFECOM: {0} Instrument: {1} - {2} Sensor: {3} Type: {4} Value: {5} Alm1: {6} Alm2: {7} Alm3: {8} Units: {9} Action: Level {10} {11}", FormatSafeComName(vSafeComUnitId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum)), vSensorNum, vDevType, vDevValue, vDevAlm1, vDevAlm2, vDevAlm3, vDevUnits, vDevAlmNum, FormatMessage("Alarm")))
                        vStatusCurrentToxMTXAlarm.Update(DeviceAlmId, DeviceAlmStat)
                        PlayAudioError()
                    ElseIf newalarm = True And alarmlevel = "False" Then
                        ActionEvent.Instance.Log(Action.TypeEnum.ALARM, String.Format("SAFECOM: {0} Instrument: {1} - {2} Sensor: {3} Type: {4} Value: {5} Alm1: {6} Alm2: {7} Alm3: {8} Units: {9} Action: Level {10} {11}", FormatSafeComName(vSafeComUnitId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum)), vSensorNum, vDevType, vDevValue, vDevAlm1, vDevAlm2, vDevAlm3, vDevUnits, vDevAlmNum, FormatMessage("Normal")))
                        vStatusCurrentToxMTXAlarm.Update(DeviceAlmId, DeviceAlmStat)
                    End If
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Logs changes in a whole unit's status string, keyed in vStatusCurrentSafeCom by a DeviceId
    ''' built from the unit alone. When the collection does not report holding the same
    ''' id-and-status pair, the change is logged and stored; an unchanged status writes nothing.
    ''' </summary>
    Private Sub UpdateSystemStatusEventLog(ByVal SafeCom As Integer, ByVal Status As String)
        Dim vActionType As Action.TypeEnum
        Dim vSafeComUnitId As EventLog.DeviceId.SafeComUnitId
        Dim DeviceSysStatus As EventLog.DeviceStatusCollection.DeviceStatus
        Dim DeviceId As EventLog.DeviceId
        Dim newstatus As Boolean
        Dim currentstatus As String

        If vStartup = False Then Exit Sub

        If SafeCom = 1 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.ALPHA
        ElseIf SafeCom = 2 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.BRAVO
        ElseIf SafeCom = 3 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.CHARLE
        ElseIf SafeCom = 4 Then
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.DELTA
        Else
            vSafeComUnitId = EventLog.DeviceId.SafeComUnitId.UNKNOWN
        End If

        DeviceId = New EventLog.DeviceId(vSafeComUnitId)
        DeviceSysStatus = New EventLog.DeviceStatusCollection.DeviceStatus(DeviceId, Status)
        currentstatus = vStatusCurrentSafeCom.CurrentGeneralStatus(DeviceId)
        newstatus = False
        If Not vStatusCurrentSafeCom.Contains(DeviceSysStatus) Then
            newstatus = True
        End If

        If newstatus Then
            vActionType = Action.TypeEnum.SYSTEM
            ' With no stored status yet, the entry is typed SYSTEM_INIT, marking the first status
            ' seen for the unit; later changes are typed SYSTEM. Through FormatMessage, a status
            ' of "Enabled" is written as "Normal".
            If currentstatus = String.Empty Then vActionType = Action.TypeEnum.SYSTEM_INIT
            'Write the event to the log
            ActionEvent.Instance.Log(vActionType, "SAFECOM: " & FormatSafeComName(vSafeComUnitId) & " " & FormatMessage(Status))
            vStatusCurrentSafeCom.Update(DeviceId, DeviceSysStatus)
        End If

    End Sub
    ''' <summary>
    ''' Only the exact, case-sensitive text "Enabled" is rewritten to "Normal"; every other message,
    ''' such as "Alarm" or "Disabled", passes through unchanged.
    ''' </summary>
    Private Function FormatMessage(ByVal message As String) As String
        If message = "Enabled" Then message = "Normal"
        Return message
    End Function
    ''' <summary>
    ''' Maps five fault types to display text; any other value reaches End Function and returns
    ''' Nothing.
    ''' </summary>
    Private Function FormatFaultMessage(ByVal faultdetails As EventLog.DeviceFaultId.FaultType) As String
        If faultdetails = EventLog.DeviceFaultId.FaultType.SENSOR_MISSING Then Return "Sensor Missing"
        If faultdetails = EventLog.DeviceFaultId.FaultType.SENSOR_POWER Then Return "Sensor Power Fault"
        If faultdetails = EventLog.DeviceFaultId.FaultType.SENSOR_CALIBRATION Then Return "Sensor Calibration Fault"
        If faultdetails = EventLog.DeviceFaultId.FaultType.SENSOR_END_OF_LIFE Then Return "Sensor End of Life Fault"
        If faultdetails = EventLog.DeviceFaultId.FaultType.SENSOR_GENERAL_FAULT Then Return "General Fault"
    End Function

    ''' <summary>
    ''' The text is lowercased first because TextInfo.ToTitleCase leaves words that are entirely
    ''' upper case as they are; with this step "SENSOR MISSING" becomes "Sensor Missing" under the
    ''' current thread's culture.
    ''' </summary>
    Private Function ToTitleCase(ByVal value As String) As String
        Dim vTextInfo As TextInfo

        vTextInfo = System.Threading.Thread.CurrentThread.CurrentCulture.TextInfo
        Return vTextInfo.ToTitleCase(value.ToLower)
    End Function
    ''' <summary>
    ''' Returns the text currently shown in the matching unit name label, so a changed label changes
    ''' the name in later log entries; ids outside ALPHA to DELTA get a fixed text.
    ''' </summary>
    Private Function FormatSafeComName(ByVal value As EventLog.DeviceId.SafeComUnitId) As String
        Dim vSafeComName As String = String.Empty

        If value = EventLog.DeviceId.SafeComUnitId.ALPHA Then
            vSafeComName = lblProlinx1Name.Text
        ElseIf value = EventLog.DeviceId.SafeComUnitId.BRAVO Then
            vSafeComName = lblProlinx2Name.Text
        ElseIf value = EventLog.DeviceId.SafeComUnitId.CHARLE Then
            vSafeComName = lblProlinx3Name.Text
        ElseIf value = EventLog.DeviceId.SafeComUnitId.DELTA Then
            vSafeComName = lblProlinx4Name.Text
        Else
            vSafeComName = "System Name Unknown"
        End If
        Return vSafeComName
    End Function
    ''' <summary>
    ''' Opens a chosen earlier log file with the desktop's default program, with the dialog starting
    ''' in the log directory; a cancelled dialog does nothing.
    ''' </summary>
    Private Sub menuItemViewEventLogHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemViewEventLogHistory.Click
        ofdEventLogPreviousSession.InitialDirectory = ActionEvent.Instance.LogDirectory
        Dim result As DialogResult = ofdEventLogPreviousSession.ShowDialog()
        If result = DialogResult.OK Then
            ' The file opens in whatever program the desktop's opener links to its type. The path is
            ' quoted, as the log file names hold spaces.
            System.Diagnostics.Process.Start("xdg-open", """" & ofdEventLogPreviousSession.FileName & """")
        End If
    End Sub
    ''' <summary>
    ''' Appends the latest log entry to the list box. The horizontal extent only grows: when the new
    ''' line, measured in the list's font, is wider than the current extent, the extent becomes that
    ''' width plus 100. For example, a 480-wide line over an extent of 400 sets it to 580, while
    ''' narrower lines leave it alone.
    ''' </summary>
    Private Sub OnLogChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim g As Graphics
        Dim stringWidth As Integer

        lstEventLog.Items.Add(ActionEvent.Instance.LogViewLastEntry)
        If lstEventLog.HorizontalScrollbar Then
            g = lstEventLog.CreateGraphics
            stringWidth = g.MeasureString(lstEventLog.Items(lstEventLog.Items.Count - 1).ToString, lstEventLog.Font).Width
            ' A Graphics object is created for every appended line, so it is disposed right after
            ' measuring.
            g.Dispose()
            'since we want to see the complete entry,
            'need to add additional length to the width.  Append 100 to width
            If stringWidth > lstEventLog.HorizontalExtent Then lstEventLog.HorizontalExtent = stringWidth + 100
        End If
    End Sub

    ''' <summary>
    ''' Plays Alert.wav from the application folder asynchronously, with no fallback default sound
    ''' and without cutting off a sound already playing. The call's result is ignored and any
    ''' exception is swallowed, so a missing file or a sound failure never stops the alarm logging
    ''' that calls it.
    ''' </summary>
    Private Sub PlayAudioError()
        Try
            If Windows.PlaySound(vAppPath & "Alert.wav", IntPtr.Zero, Windows.SoundFlags.SND_ASYNC Or Windows.SoundFlags.SND_NODEFAULT Or Windows.SoundFlags.SND_NOSTOP Or Windows.SoundFlags.SND_NOWAIT Or Windows.SoundFlags.SND_FILENAME) Then
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Scans the unit numbered vProlinxScanned and then advances the number, so four ticks cover
    ''' units 1 to 4 once each.
    ''' </summary>
    Private Sub UpdateAllStatus()
        Dim vSensorNum As Integer
        Dim vProlinxNum As Integer
        Dim vToxXNum As Integer

        If vStartup = False Then Exit Sub
        vProlinxNum = vProlinxScanned
        ' A disabled unit has its unit-level communication counter reset, so counting starts from
        ' zero when it is enabled again.
        If vSafeComStatus(vProlinxNum) = "Disabled" Then vSafeComCommCounter(vProlinxNum) = 0
        ' Instrument statuses are derived before the slot-0 passes below, so UpdateToxXStatus sees
        ' the slot-0 values written by this unit's previous scan.
        For vToxXNum = 1 To 16
            UpdateToxXStatus(vProlinxNum, vToxXNum)
        Next
        For vToxXNum = 1 To 16
            ' Slot 0 of vDevStatus is the sensor's summary, and slots 1-3 are its alarm levels.
            ' Any level of "True" sets slot 0 to "Alarm" unless slot 0 reads "Disable". An "Alarm"
            ' is cleared to null only when all three levels read exactly "False", so a blank level
            ' keeps an existing alarm. For example, levels False, True, False make slot 0 "Alarm",
            ' and it returns to null once all three are False.
            For vSensorNum = 1 To 6
                'Change alarm on to alarm
                If (vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 1) = "True" Or vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 2) = "True" Or vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 3) = "True") And Not (vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = "Disable") Then
                    vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = "Alarm"
                ElseIf vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 1) = "False" And vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 2) = "False" And vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 3) = "False" And vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = "Alarm" Then
                    vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = vbNullString
                End If
            Next
        Next

        For vToxXNum = 1 To 16
            For vSensorNum = 1 To 6
                'Clear device min, max, avg, alm1, alm2, alm3 if there is no sensor
                If vDevValue(vProlinxNum, vToxXNum, vSensorNum) = "" Then
                    ' A sensor with an empty value is treated as absent, and clearing its set
                    ' points also makes UpdateSensorAlarmLevelEventLog skip it.
                    vDevMin(vProlinxNum, vToxXNum, vSensorNum) = ""
                    vDevMax(vProlinxNum, vToxXNum, vSensorNum) = ""
                    vDevAvg(vProlinxNum, vToxXNum, vSensorNum) = ""
                    vDevAlm1(vProlinxNum, vToxXNum, vSensorNum) = ""
                    vDevAlm2(vProlinxNum, vToxXNum, vSensorNum) = ""
                    vDevAlm3(vProlinxNum, vToxXNum, vSensorNum) = ""
                End If
                ' An instrument in Comm Error or ENet Error marks each of its sensors not set to
                ' "Disable" as "Comm", and the mark is cleared to null once the instrument leaves
                ' both states. Because this pass follows the alarm pass, a communication error
                ' overrides "Alarm" in slot 0 for this scan.
                If (vToxXStatus(vProlinxNum, vToxXNum) = "Comm Error" Or vToxXStatus(vProlinxNum, vToxXNum) = "ENet Error") And Not (vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = "Disable") Then
                    vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = "Comm"
                ElseIf (vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = "Comm" And Not (vToxXStatus(vProlinxNum, vToxXNum) = "Comm Error") And Not (vToxXStatus(vProlinxNum, vToxXNum) = "ENet Error")) Then
                    vDevStatus(vProlinxNum, vToxXNum, vSensorNum, 0) = vbNullString
                End If
            Next
            ' Each instrument is logged only after its six sensors hold their final slot-0 values
            ' for this scan.
            UpdateSensorEventLog(vProlinxNum, vToxXNum)
            UpdateBatteryEventLog(vProlinxNum, vToxXNum)
            UpdateSensorAlarmLevelEventLog(vProlinxNum, vToxXNum)
            UpdateSensorFaultEventLog(vProlinxNum, vToxXNum)
        Next

        ' The unit's own status is logged last, after all sixteen instruments.
        UpdateSystemStatusEventLog(vProlinxNum, vSafeComStatus(vProlinxNum))
        vProlinxScanned = vProlinxScanned + 1
        ' The number wraps after 4, so unit 4 is followed by unit 1.
        If vProlinxScanned > 4 Then vProlinxScanned = 1
    End Sub
    ''' <summary>
    ''' Derives one instrument's display status from its polled flags and passes it to
    ''' UpdateStatusEventLog. The first state that holds is chosen, in the order Disabled, ENet
    ''' Error, Comm Error, Sleep Mode, Ack Alarm, Alarm, Fault, Enabled. vToxXFaultStatus and
    ''' vToxXAlarmStatus change only in some branches and otherwise keep their previous values.
    ''' </summary>
    Private Sub UpdateToxXStatus(ByVal vProlinxPointer As Integer, ByVal vToxXPointer As Integer)
        Dim Alarm As Boolean = False
        Dim Fault As Boolean = False
        Dim Ack As Boolean = False
        Dim Sleep As Boolean = False
        Dim ToxXComm As Boolean = False
        Dim ToxXDisable As Boolean = False

        If vStartup = False Then Exit Sub
        'Check to see if the ENet module is in Error
        If Not vEnetError(vProlinxPointer) Then
            'Figure out Fault - If there is a ToxX Power Fault => Mark Fault true
            If vDevFaultMainPower(1, vProlinxPointer, vToxXPointer) = "True" Then Fault = True

            'Figure out Alarm
            If vDevStatus(vProlinxPointer, vToxXPointer, 1, 0) = "Alarm" Or vDevStatus(vProlinxPointer, vToxXPointer, 2, 0) = "Alarm" Or vDevStatus(vProlinxPointer, vToxXPointer, 3, 0) = "Alarm" Or vDevStatus(vProlinxPointer, vToxXPointer, 4, 0) = "Alarm" Or vDevStatus(vProlinxPointer, vToxXPointer, 5, 0) = "Alarm" Or vDevStatus(vProlinxPointer, vToxXPointer, 6, 0) = "Alarm" Or vDevAlarmAck(vProlinxPointer, vToxXPointer) = "True" Then Alarm = True

            '!Figure out ACK
            If vDevAlarmAck(vProlinxPointer, vToxXPointer) = "True" Then Ack = True

            '!Figure out Sleep
            If vDevHibernate(vProlinxPointer, vToxXPointer) = "True" Then Sleep = True

            '!Figure out MIA
            'Test to see if POLL Command in Error
            If vDevPollCmdError(vProlinxPointer, vToxXPointer) <> "0" Then
                ' The poll-error counter stops at 8, and the instrument becomes Comm Error once
                ' the counter exceeds 6. Starting from 0, the seventh failed poll in a row marks
                ' the error, and one successful poll resets the count. On the first scan, a single
                ' failure is enough.
                If vDevCommCounter(vProlinxPointer, vToxXPointer) < 8 Then vDevCommCounter(vProlinxPointer, vToxXPointer) = vDevCommCounter(vProlinxPointer, vToxXPointer) + 1
                If vDevCommCounter(vProlinxPointer, vToxXPointer) > 6 Then ToxXComm = True
                If vFirstScan Then ToxXComm = True
            Else
                vDevCommCounter(vProlinxPointer, vToxXPointer) = 0
            End If

            'Test to see if POLL Command is disable, set step to zero
            If vDevPollCmdEnable(vProlinxPointer, vToxXPointer) = "0" Then vDevCommCounter(vProlinxPointer, vToxXPointer) = 0 : ToxXDisable = True
        End If

        '!Test to see if Prolinx disable
        If vSafeComStatus(vProlinxPointer) = "Disabled" Then ToxXDisable = True

        'Pass all of the information to the display icons
        '******************** Disable ********************
        If ToxXDisable Then
            ' A disabled instrument also copies "Disabled" into both its fault and alarm statuses.
            vToxXStatus(vProlinxPointer, vToxXPointer) = "Disabled"
            vToxXFaultStatus(vProlinxPointer, vToxXPointer) = vToxXStatus(vProlinxPointer, vToxXPointer)
            vToxXAlarmStatus(vProlinxPointer, vToxXPointer) = vToxXStatus(vProlinxPointer, vToxXPointer)
        Else
            ' While the ENet module is in error, none of the instrument's flags were computed
            ' above, so the instrument shows ENet Error unless its unit is disabled.
            If vEnetError(vProlinxPointer) Then
                vToxXStatus(vProlinxPointer, vToxXPointer) = "ENet Error"
            Else
                '******************** Comm ********************
                If ToxXComm Then
                    vToxXStatus(vProlinxPointer, vToxXPointer) = "Comm Error"
                Else
                    '******************** Sleep ********************
                    If Sleep Then
                        vToxXStatus(vProlinxPointer, vToxXPointer) = "Sleep Mode"
                    Else
                        '******************** Ack ********************
                        If Ack Then
                            ' An acknowledged alarm takes precedence over Alarm and leaves
                            ' vToxXAlarmStatus unchanged; the acknowledge flag also raises the
                            ' Alarm flag above.
                            vToxXStatus(vProlinxPointer, vToxXPointer) = "Ack Alarm"
                        Else
                            '******************** Alarm ********************
                            If Alarm Then
                                vToxXStatus(vProlinxPointer, vToxXPointer) = "Alarm"
                                vToxXAlarmStatus(vProlinxPointer, vToxXPointer) = vToxXStatus(vProlinxPointer, vToxXPointer)
                            Else
                                '******************** Fault ********************
                                If Fault Then
                                    vToxXStatus(vProlinxPointer, vToxXPointer) = "Fault"
                                    vToxXFaultStatus(vProlinxPointer, vToxXPointer) = vToxXStatus(vProlinxPointer, vToxXPointer)
                                Else
                                    ' All three statuses are reset to "Enabled" only when no flag
                                    ' is raised.
                                    vToxXStatus(vProlinxPointer, vToxXPointer) = "Enabled"
                                    vToxXFaultStatus(vProlinxPointer, vToxXPointer) = "Enabled"
                                    vToxXAlarmStatus(vProlinxPointer, vToxXPointer) = "Enabled"
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Call UpdateStatusEventLog(vProlinxPointer, vToxXPointer)

    End Sub
    ''' <summary>
    ''' Blanks every device field for one unit, including index 0 of the instrument and sensor
    ''' dimensions, all status slots 0-3 and fault slots 0-5. The per-instrument battery and signal
    ''' strings are blanked as well.
    ''' </summary>
    Private Sub ClearDevArray(ByVal vProlinxNum As Integer)
        Dim vSensorIndex As Integer
        Dim vDevStatIndex As Integer
        Dim vDevFaultIndex As Integer
        Dim vToxXIndex As Integer

        For vToxXIndex = 0 To 16
            For vSensorIndex = 0 To 6
                vDevType(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                vDevUnits(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                vDevMin(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                vDevMax(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                vDevAvg(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                vDevAlm1(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                vDevAlm2(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                vDevAlm3(vProlinxNum, vToxXIndex, vSensorIndex) = vbNullString
                For vDevStatIndex = 0 To 3
                    vDevStatus(vProlinxNum, vToxXIndex, vSensorIndex, vDevStatIndex) = vbNullString
                Next
                For vDevFaultIndex = 0 To 5
                    vDevFaultType(vProlinxNum, vToxXIndex, vSensorIndex, vDevFaultIndex) = vbNullString
                Next
            Next
            vDevBattery(vProlinxNum, vToxXIndex) = vbNullString
            vDevSignal(vProlinxNum, vToxXIndex) = vbNullString
        Next

    End Sub
    Private Sub mnuManual_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManual.Click
        ' A missing manual, or a failure to start the desktop's opener, shows this message.
        On Error GoTo Resume0
        ' Dir returns an empty string when the file is absent, which sends control to the message.
        If Dir(vAppPath & "TORLEBEXManual.pdf") = "" Then GoTo Resume0
        System.Diagnostics.Process.Start("xdg-open", """" & vAppPath & "TORLEBEXManual.pdf""")
        ' Exit Sub keeps the success path from falling through into the message below.
        Exit Sub
Resume0:
        MessageBox.Show("Electronic copy of the manual is not available on your system. Please contact your Northwind Representative or access it on WWW.SUPPORT.EXAMPLE", "Information")
    End Sub
    ''' <summary>
    ''' Ignores clicks while unit 3 is disabled. Otherwise it switches the display to unit 3 through
    ''' SystemChange and gives each of the sixteen instrument pictures a tooltip with the unit's
    ''' label name and the instrument number on two lines. It then logs a user command naming the
    ''' unit held in vSystemId.
    ''' </summary>
    Private Sub Prolinx3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Prolinx3.Click
        If vSafeComStatus(3) = "Disabled" Then Exit Sub
        SystemChange(3)
        toolTip1.SetToolTip(pictureBoxToxX01, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #1"))
        toolTip1.SetToolTip(pictureBoxToxX02, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #2"))
        toolTip1.SetToolTip(pictureBoxToxX03, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #3"))
        toolTip1.SetToolTip(pictureBoxToxX04, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #4"))
        toolTip1.SetToolTip(pictureBoxToxX05, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #5"))
        toolTip1.SetToolTip(pictureBoxToxX06, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #6"))
        toolTip1.SetToolTip(pictureBoxToxX07, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #7"))
        toolTip1.SetToolTip(pictureBoxToxX08, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #8"))
        toolTip1.SetToolTip(pictureBoxToxX09, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #9"))
        toolTip1.SetToolTip(pictureBoxToxX10, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #10"))
        toolTip1.SetToolTip(pictureBoxToxX11, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #11"))
        toolTip1.SetToolTip(pictureBoxToxX12, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #12"))
        toolTip1.SetToolTip(pictureBoxToxX13, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #13"))
        toolTip1.SetToolTip(pictureBoxToxX14, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #14"))
        toolTip1.SetToolTip(pictureBoxToxX15, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #15"))
        toolTip1.SetToolTip(pictureBoxToxX16, String.Concat(lblProlinx3Name.Text, vbCr, vbLf, "Unit #16"))
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "SAFECOM: " & FormatSafeComName(vSystemId) & " Activated")

    End Sub
    ''' <summary>
    ''' Same steps as Prolinx3_Click, for unit 4.
    ''' </summary>
    Private Sub Prolinx4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Prolinx4.Click
        If vSafeComStatus(4) = "Disabled" Then Exit Sub
        SystemChange(4)
        toolTip1.SetToolTip(pictureBoxToxX01, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #1"))
        toolTip1.SetToolTip(pictureBoxToxX02, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #2"))
        toolTip1.SetToolTip(pictureBoxToxX03, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #3"))
        toolTip1.SetToolTip(pictureBoxToxX04, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #4"))
        toolTip1.SetToolTip(pictureBoxToxX05, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #5"))
        toolTip1.SetToolTip(pictureBoxToxX06, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #6"))
        toolTip1.SetToolTip(pictureBoxToxX07, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #7"))
        toolTip1.SetToolTip(pictureBoxToxX08, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #8"))
        toolTip1.SetToolTip(pictureBoxToxX09, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #9"))
        toolTip1.SetToolTip(pictureBoxToxX10, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #10"))
        toolTip1.SetToolTip(pictureBoxToxX11, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #11"))
        toolTip1.SetToolTip(pictureBoxToxX12, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #12"))
        toolTip1.SetToolTip(pictureBoxToxX13, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #13"))
        toolTip1.SetToolTip(pictureBoxToxX14, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #14"))
        toolTip1.SetToolTip(pictureBoxToxX15, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #15"))
        toolTip1.SetToolTip(pictureBoxToxX16, String.Concat(lblProlinx4Name.Text, vbCr, vbLf, "Unit #16"))
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "SAFECOM: " & FormatSafeComName(vSystemId) & " Activated")
    End Sub
    Private Sub UpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        ' The timer is stopped while the scan runs and restarted after it, so the next tick comes
        ' a full interval after each scan ends.
        UpdateTimer.Enabled = False
        UpdateAllStatus()
        UpdateTimer.Enabled = True
    End Sub
End Class
