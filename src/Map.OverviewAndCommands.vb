' Part of the Map form: it refreshes the four Prolinx status icons, builds and fills the sensor
' data grid, and handles the instrument command buttons. UpdateOverview scans the 16 ToxX slots of
' each Prolinx and works out a status string, which it keeps in vSafeComStatus. When needed it
' calls RestoreSafeCom to rewrite poll-enable tags from the XML settings, and SafeComStatus then
' turns the status string into an icon. FormatDataGrid must run before UpdateDataGrid fills rows
' and before FormatGridRow colours them. The command handlers act on the frozen instrument
' (vToxXFrozen, vToxXNum, vProlinxNum): they write XML and OPC tags and log each action through
' ActionEvent.
#Region " Libraries "

Imports System.Data.SqlClient
Imports CTVLib
Imports Torlebex.ActionEvent
Imports Torlebex.Resources
Imports Torlebex.Resources.LoadImages
Imports Torlebex.Resources.LoadImagesProlinx
Imports System.ComponentModel

#End Region

Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region " Classes, Delegates, Enums "

    
#End Region

#Region " Properties "

#End Region

#Region " Methods "

    Private Sub UpdateOverview()
        ' Nothing is evaluated or redrawn until startup has finished, so the icons keep whatever
        ' image they had before.
        If vStartup = False Then Exit Sub

        'loop for all 4 prolinx
        For i = 1 To 4

            ' These flags are declared inside the loop, so each Prolinx starts clean and one
            ' unit's alarm or fault cannot carry over to the next.
            Dim vFlash As Boolean = False
            Dim vFault As Boolean = False
            Dim vAck As Boolean = False
            Dim vCommError As Boolean = False
            Dim vPollError As Boolean = False
            Dim vRestore As Boolean = False

            vPollError = False

            ' A disabled Prolinx skips the ToxX scan and keeps the status "Disabled". Its error
            ' counter is zeroed, so it starts from scratch when re-enabled.
            If vSafeComStatus(i) = "Disabled" Then

                vSafeComCommCounter(i) = 0

            Else

                'loop for all ToxX
                For j = 1 To 16

                    'if enabled
                    If vDevPollCmdEnable(i, j) = "1" Then

                        ' One alarming sensor out of the six, or a set acknowledge flag, on any
                        ' polled ToxX is enough to mark the whole Prolinx as in alarm.
                        If vDevStatus(i, j, 1, 0) = "Alarm" Or vDevStatus(i, j, 2, 0) = "Alarm" Or vDevStatus(i, j, 3, 0) = "Alarm" Or vDevStatus(i, j, 4, 0) = "Alarm" Or vDevStatus(i, j, 5, 0) = "Alarm" Or vDevStatus(i, j, 6, 0) = "Alarm" Or vDevAlarmAck(i, j) = "True" Then vFlash = True

                        ' A main power fault only counts while the instrument is not hibernating,
                        ' so sleeping units do not raise a fault.
                        If vDevFaultMainPower(1, i, j) = "True" And (vDevHibernate(i, j) = False) Then vFault = True

                        ' vPollError makes the counter rise at most once per Prolinx per pass,
                        ' however many of its ToxX report a poll error.
                        If vDevPollCmdError(i, j) <> "0" And vPollError = False Then

                            ' The counter is capped at 8 so it cannot grow without limit during a
                            ' long outage.
                            If vSafeComCommCounter(i) < 8 Then vSafeComCommCounter(i) += 1

                            ' Comm Error needs the counter above 6, which takes seven passes in a
                            ' row with an error. For example, passes 1 to 6 give counts 1 to 6 and
                            ' no error, and pass 7 gives 7 and raises Comm Error. Any clean pass
                            ' resets the count to 0.
                            If vSafeComCommCounter(i) > 6 Then vCommError = True

                            vPollError = True

                        End If

                    End If

                Next

                'reset to 0 if no communication errors
                If vPollError = False Then vSafeComCommCounter(i) = 0

                ' The assignments below are applied in order, so later ones win: Enabled, then
                ' Fault, then Alarm, then Ack Alarm, then Comm Error, then ENet Error. For
                ' example, a unit that has both a fault and an alarm shows "Alarm".
                vSafeComStatus(i) = "Enabled"

                If vFault = True Then vSafeComStatus(i) = "Fault"

                If vFlash = True Then vSafeComStatus(i) = "Alarm"

                If vAck = True Then vSafeComStatus(i) = "Ack Alarm"

                If vCommError = True Then vSafeComStatus(i) = "Comm Error"

                ' The ENet error is also remembered in vSafeComEnetStatus so that the pass where
                ' it clears can be detected.
                If vEnetError(i) = True Then

                    vSafeComStatus(i) = "ENet Error"

                    vSafeComEnetStatus(i) = "ENet Error"

                Else

                    ' This branch runs only on the first pass after an ENet error clears. The
                    ' marker is blanked whether or not a restore is configured, so a restore
                    ' happens at most once per recovery.
                    If vSafeComEnetStatus(i) = "ENet Error" Then

                        If XMLRead("torlebex/options/restorecleared") = "YES" Then
                            vRestore = True
                        End If

                        vSafeComEnetStatus(i) = ""

                    End If

                    ' vInitRestore is a one-shot request: it is cleared as soon as it is honoured,
                    ' and only while there is no ENet error.
                    If vInitRestore(i) = True Then

                        vRestore = True

                        vInitRestore(i) = False

                    End If

                    ' RestoreSafeCom is only reached when there is no ENet error, so the tags are
                    ' never rewritten while the link is down.
                    If vRestore = True Then RestoreSafeCom(i)

                End If

            End If

            ' The icon is refreshed for every Prolinx each pass, disabled ones included.
            SafeComStatus(i, vSafeComStatus(i))

        Next

    End Sub

    ''' <summary>
    ''' Re-sends each ToxX poll-enable tag from its stored XML setting, then logs the restore under
    ''' the unit's name.
    ''' </summary>
    Private Sub RestoreSafeCom(ByVal SafeCom As Integer)
        Dim Id As EventLog.DeviceId.SafeComUnitId

        ' For SafeCom 2, for example, this gives the XML path
        ' "torlebex/systems/prolinx2/toxx_05/enabled" and the OPC tag
        ' "Prolinx2.Tags.ToxX_05_Poll_Cmd_Enable".
        Dim vSystem As String = "Prolinx" & SafeCom

        For i = 1 To 16

            ' Only the exact value "YES" enables polling; any other stored value, including the
            ' blank that cmdDisable writes, sends "0".
            If XMLRead("torlebex/systems/" & LCase(vSystem) & "/toxx_" & Format(i, "00") & "/enabled") = "YES" Then
                OPCWrite(vSystem & ".Tags" & ".ToxX_" & Format(i, "00") & "_Poll_Cmd_Enable", "1")
            Else
                OPCWrite(vSystem & ".Tags" & ".ToxX_" & Format(i, "00") & "_Poll_Cmd_Enable", "0")
            End If

        Next

        ' Only the values 1 to 4 map to named unit IDs; any other number is logged as UNKNOWN.
        If SafeCom = 1 Then
            Id = EventLog.DeviceId.SafeComUnitId.ALPHA
        ElseIf SafeCom = 2 Then
            Id = EventLog.DeviceId.SafeComUnitId.BRAVO
        ElseIf SafeCom = 3 Then
            Id = EventLog.DeviceId.SafeComUnitId.CHARLE
        ElseIf SafeCom = 4 Then
            Id = EventLog.DeviceId.SafeComUnitId.DELTA
        Else
            Id = EventLog.DeviceId.SafeComUnitId.UNKNOWN
        End If

        ActionEvent.Instance.Log(Action.TypeEnum.SYSTEM_INIT, "SAFECOM: " & Id.ToString & " Restore SAFECOM Configuration")
    End Sub

    ''' <summary>
    ''' Fault, error and alarm states all share the Alarm image. Enabled and Sleep Mode show the
    ''' numbered Prolinx image, picked by casting SafeCom to ProlinxNumber.
    ''' </summary>
    Private Sub SafeComStatus(ByVal SafeCom As Integer, ByVal Status As String)
        Dim Img As Image

        If Status = "ENet Error" Then Img = LoadImagesProlinx.Instance.Alarm
        If Status = "Comm Error" Then Img = LoadImagesProlinx.Instance.Alarm
        If Status = "Fault" Then Img = LoadImagesProlinx.Instance.Alarm
        If Status = "Alarm" Then Img = LoadImagesProlinx.Instance.Alarm
        If Status = "Ack Alarm" Then Img = LoadImagesProlinx.Instance.Alarm
        If Status = "Enabled" Then Img = LoadImagesProlinx.Instance.Prolinx(CType(SafeCom, LoadImagesProlinx.ProlinxNumber))
        If Status = "Sleep Mode" Then Img = LoadImagesProlinx.Instance.Prolinx(CType(SafeCom, LoadImagesProlinx.ProlinxNumber))

        ' In Visual Basic string comparison, Nothing equals an empty string, so a blank status
        ' also shows the Disabled image.
        If Status = "Disabled" Or Status = Nothing Then Img = LoadImagesProlinx.Instance.Disabled

        Dim vProlinxBox As Object

        ' Only SafeCom values 1 to 4 select one of the four picture boxes.
        If SafeCom = 1 Then vProlinxBox = Prolinx1
        If SafeCom = 2 Then vProlinxBox = Prolinx2
        If SafeCom = 3 Then vProlinxBox = Prolinx3
        If SafeCom = 4 Then vProlinxBox = Prolinx4

        vProlinxBox.Image = Img

    End Sub

    ''' <summary>
    ''' Adds four string columns to vDataTable, then builds a grid table style with matching column
    ''' styles. A second call would try to add columns with the same names, which a DataTable
    ''' rejects.
    ''' </summary>
    Private Sub FormatDataGrid()

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Sen"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Sen"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Type"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Type"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Value"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Value"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        vDataCol = New DataColumn
        vDataCol.DataType = System.Type.GetType("System.String")
        vDataCol.ColumnName = "Units"
        vDataCol.AutoIncrement = False
        vDataCol.Caption = "Units"
        vDataCol.ReadOnly = False
        vDataCol.Unique = False
        vDataTable.Columns.Add(vDataCol)

        Dim cs As DataGridTableStyle
        Dim col As FormattableTextBoxColumn

        'set Table & column Format
        cs = New DataGridTableStyle
        ' A DataGrid applies a table style only when its MappingName equals the bound table's
        ' TableName.
        cs.MappingName = "ToxX"
        cs.RowHeadersVisible = False

        'set columns
        col = New FormattableTextBoxColumn
        col.MappingName = "Sen"
        col.HeaderText = "Sen"
        col.Width = 36
        col.NullText = ""
        col.Alignment = HorizontalAlignment.Center
        ' Each column hooks FormatGridRow, so the colour logic runs for every cell that is
        ' painted, not just once per row.
        AddHandler col.SetCellFormat, AddressOf FormatGridRow
        cs.GridColumnStyles.Add(col)

        col = New FormattableTextBoxColumn
        col.MappingName = "Type"
        col.HeaderText = "Type"
        col.Width = 76
        col.NullText = ""
        col.Alignment = HorizontalAlignment.Center
        AddHandler col.SetCellFormat, AddressOf FormatGridRow
        cs.GridColumnStyles.Add(col)

        col = New FormattableTextBoxColumn
        col.MappingName = "Value"
        col.HeaderText = "Value"
        col.Width = 76
        col.NullText = ""
        col.Alignment = HorizontalAlignment.Center
        AddHandler col.SetCellFormat, AddressOf FormatGridRow
        cs.GridColumnStyles.Add(col)

        col = New FormattableTextBoxColumn
        col.MappingName = "Units"
        col.HeaderText = "Units"
        col.Width = 76
        col.NullText = ""
        col.Alignment = HorizontalAlignment.Center
        AddHandler col.SetCellFormat, AddressOf FormatGridRow
        cs.GridColumnStyles.Add(col)

        dataGridSensorData.TableStyles.Add(cs)

    End Sub

    ''' <summary>
    ''' Runs once per painted cell. It loops over all six sensors but only applies colours when
    ''' e.Row equals Sen, so each row is coloured by its own sensor. Note that vGridStatus is
    ''' 0-based while the first index of vGridStatus2 is 1-based, hence Sen + 1.
    ''' </summary>
    Private Sub FormatGridRow(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)
        Dim vBackBrush As Brush
        Dim vForeBrush As Brush

        'loop for sensors
        For Sen = 0 To 5

            ' Disabled or comm-lost sensors get grey text on a grey background, so their values
            ' are effectively hidden. This check is tested first and wins over any fault.
            If vGridStatus(Sen) = "Disable" Or vGridStatus(Sen) = "Comm" Then

                vForeBrush = Brushes.LightGray
                vBackBrush = Brushes.LightGray

            ElseIf vGridStatus2(Sen + 1, 0) = "Fault" Or vGridStatus2(Sen + 1, 1) = "Fault" Or vGridStatus2(Sen + 1, 2) = "Fault" Or vGridStatus2(Sen + 1, 3) = "Fault" Or vGridStatus2(Sen + 1, 4) = "Fault" Then

                vForeBrush = Brushes.White
                vBackBrush = Brushes.Blue

            ElseIf vGridStatus(Sen) = "" Then

                vForeBrush = Brushes.Black
                vBackBrush = Brushes.LightGray

            ElseIf vGridStatus(Sen) = "Alarm" Then

                vForeBrush = Brushes.White
                vBackBrush = Brushes.Red

            End If

            ' The Sen number column always keeps black text. For example, on an alarmed row it is
            ' drawn black on red while the other cells are white on red.
            If e.Column = 0 Then vForeBrush = Brushes.Black

            If e.Row = Sen Then
                e.ForeBrush = vForeBrush
                e.BackBrush = vBackBrush
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds all six rows from the vGrid arrays on every call and rebinds the table, so the grid
    ''' always shows the current snapshot.
    ''' </summary>
    Private Sub UpdateDataGrid()

        vDataTable.Rows.Clear()

        For Sen = 0 To 5
            vDataRow = vDataTable.NewRow
            ' The displayed sensor number is 1-based, while the arrays are 0-based.
            vDataRow("Sen") = Sen + 1
            vDataRow("Type") = vGridType(Sen)
            vDataRow("Value") = vGridValue(Sen)
            vDataRow("Units") = vGridUnits(Sen)
            vDataTable.Rows.Add(vDataRow)
        Next

        dataGridSensorData.DataSource = vDataTable

        ' The caption takes the last two characters of vToxXFrozen. For example, "ToxX_07" becomes
        ' 7, and the "##" format drops the leading zero to give "Unit 7 - Sensor Data".
        dataGridSensorData.CaptionText = "Unit " & Format(CType(Microsoft.VisualBasic.Right(vToxXFrozen, 2), Integer), "##") & " - Sensor Data"

    End Sub

    ''' <summary>
    ''' Removes an instrument's marker from whichever view is active, then zeroes its stored
    ''' coordinates.
    ''' </summary>
    Public Sub RemovePin(ByVal ToxX As String)
        'remove toxx pin
        Dim vReplaceToxX As String
        ' Pushpins are named with "SAFEMTX" in place of the first "ToxX", so "ToxX_03", for
        ' example, is looked up as "SAFEMTX_03".
        vReplaceToxX = Replace(ToxX, "ToxX", "SAFEMTX", 1)

        'if instrument remove pin
        If vView = 1 Then

            ' Any error in the map lookup jumps to Link, so the coordinate arrays are still
            ' zeroed.
            On Error GoTo Link

            ' The pushpin is deleted only if one is found and its name matches exactly.
            If Not AxMap.ActiveMap.FindPushpin(vReplaceToxX) Is Nothing Then
                If AxMap.ActiveMap.FindPushpin(vReplaceToxX).Name = vReplaceToxX Then
                    AxMap.ActiveMap.FindPushpin(vReplaceToxX).Delete()
                End If
            End If

        End If

        'if image get pin
        If vView = 2 Then

            'declare
            Dim vPosX As Integer
            ' Instead of being deleted, the box is parked in a row on the image view.
            Dim vPosY As Short
            ' vIndex is the 0-based ToxX number.
            Dim vIndex As Short

            'initialize
            vPosX = 232

            Dim vBox As Object

            If ToxX = "ToxX_01" Then vBox = Box1
            If ToxX = "ToxX_02" Then vBox = Box2
            If ToxX = "ToxX_03" Then vBox = Box3
            If ToxX = "ToxX_04" Then vBox = Box4
            If ToxX = "ToxX_05" Then vBox = Box5
            If ToxX = "ToxX_06" Then vBox = Box6
            If ToxX = "ToxX_07" Then vBox = Box7
            If ToxX = "ToxX_08" Then vBox = Box8
            If ToxX = "ToxX_09" Then vBox = Box9
            If ToxX = "ToxX_10" Then vBox = Box10
            If ToxX = "ToxX_11" Then vBox = Box11
            If ToxX = "ToxX_12" Then vBox = Box12
            If ToxX = "ToxX_13" Then vBox = Box13
            If ToxX = "ToxX_14" Then vBox = Box14
            If ToxX = "ToxX_15" Then vBox = Box15
            If ToxX = "ToxX_16" Then vBox = Box16

            ' For example, "ToxX_10" gives index 9, so x = 232 + 16 × 9 = 376.
            vIndex = CType(Microsoft.VisualBasic.Right(ToxX, 2), Integer) - 1
            vPosX = vPosX + (16 * vIndex)

            'y position half way
            If vIndex < 8 Then
                ' Indexes 0 to 7 sit on the upper row at y 408, and indexes 8 to 15 on the lower
                ' row at y 424.
                vPosY = 408
            End If
            If vIndex > 7 Then
                vPosY = 424
            End If

            Dim vLocation As New Point(vPosX, vPosY)

            'hide
            vBox.Visible = False

            'move instrument
            vBox.Location = vLocation

            'write database
            XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & LCase(ToxX) & "/xpos", "")
            ' Blanking the stored x and y positions under the current vProlinx keeps the
            ' instrument unplaced after a reload.
            XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & LCase(ToxX) & "/ypos", "")

        End If

' Link is reached both by normal flow and by the error jump.
Link:

        If Not TypeOf Err.GetException Is System.NullReferenceException Then
        End If

        ' The row is the last digit of vProlinx and the column is the ToxX number. For example,
        ' "Prolinx3" with "ToxX_05" zeroes element (3, 5).
        vLong2(CType(Microsoft.VisualBasic.Right(vProlinx, 1), Integer), CType(Microsoft.VisualBasic.Right(ToxX, 2), Integer)) = 0
        vLat2(CType(Microsoft.VisualBasic.Right(vProlinx, 1), Integer), CType(Microsoft.VisualBasic.Right(ToxX, 2), Integer)) = 0

    End Sub

    ''' <summary>
    ''' Shows the instrument action buttons, saves the enabled flag, turns polling on, logs the
    ''' action and then clears the instrument's sensor alarm and fault events.
    ''' </summary>
    Private Sub cmdEnable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnable.Click

        'enable buttons
        cmdAck.Visible = True
        ' These buttons stay visible after enabling; nothing in cmdDisable hides them.
        cmdFaults.Visible = True
        cmdDetails.Visible = True
        cmdLocate.Visible = True

        'enabled
        Log("Enable " & vProlinx)

        'write database
        XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & LCase(vToxXFrozen) & "/enabled", "YES")

        'enable instrument
        OPCWrite(vProlinx & ".Tags." & vToxXFrozen & "_Poll_Cmd_Enable", "1")

        ' Every handler logs the same way: the SAFECOM name, the instrument number padded to two
        ' characters, and the instrument type description.
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Enabled", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

        RemoveSensorAlarmEvent()

        RemoveSensorFaultEvent()

    End Sub

    ''' <summary>
    ''' The saved flag is blanked rather than set to a value. RestoreSafeCom treats anything other
    ''' than "YES" as disabled, so later restores keep the unit off.
    ''' </summary>
    Private Sub cmdDisable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDisable.Click

        Log("Disable " & vProlinx)

        'write database
        XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & LCase(vToxXFrozen) & "/enabled", "")

        'disable instrument
        OPCWrite(vProlinx & ".Tags." & vToxXFrozen & "_Poll_Cmd_Enable", "0")

        ' The action is logged before UnFreeze runs, while the frozen instrument is still the one
        ' selected.
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Disabled", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

        UnFreeze()

    End Sub

    ''' <summary>
    ''' The button is disabled while the dialog is open, so a second send cannot start until this
    ''' one finishes.
    ''' </summary>
    Private Sub cmdAck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAck.Click
        If vStartup = False Then Exit Sub

        cmdAck.Enabled = False

        ' Both shared values are cleared before the dialog opens, so a send only happens if both
        ' are non-empty after it closes.
        data = ""

        command = ""

        Dim dlg As New TransmitForm()
        dlg.ShowDialog()
        dlg.Dispose()

        ' Any non-empty command/data pair is written, but only the four combinations below are
        ' logged. Wake-up is logged with data "0", while the others are logged with "1".
        If data <> "" And command <> "" Then

            ' vFrozenCounter is zeroed here, as it is in the Faults and Details handlers.
            vFrozenCounter = 0

            IndirectWrite(vToxXFrozen, "1", command, data)

            If command = ACKNOWLEDGE_COMMAND And data = "1" Then

                ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Acknowledge Sent", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

            ElseIf command = SHUTDOWN_COMMAND And data = "1" Then

                ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Shutdown Sent", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

            ElseIf command = HIBERNATE_COMMAND And data = "1" Then

                ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Sleep Sent", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

            ElseIf command = WAKEUP_COMMAND And data = "0" Then

                ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Wake up Sent", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

            End If

        End If

        cmdAck.Enabled = True

    End Sub

    Private Sub cmdSendMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSendMsg.Click

        ' The log records whatever text WriteASCII returns for the frozen instrument.
        Dim pString As String = WriteASCII(vToxXFrozen)

        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Message Sent - {3}", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum)), pString))

    End Sub

    Private Sub cmdCycle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCycle.Click

        ' The instrument is unfrozen before the cycle is logged.
        UnFreeze()

        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Cycle Instrument", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

    End Sub

    Private Sub cmdFaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFaults.Click
        ' The Faults dialog is modal and is disposed once it closes, before the view is logged.
        Dim dlg As New Faults(vToxXNum, vInstrumentType(vProlinxNum, vToxXNum))
        vFrozenCounter = 0
        dlg.ShowDialog()
        dlg.Dispose()
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Faults Viewed", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))
    End Sub

    Private Sub cmdDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDetails.Click
        ' The Details dialog is modal and is disposed once it closes, before the view is logged.
        Dim dlg As New Details(vToxXNum, vInstrumentType(vProlinxNum, vToxXNum))
        vFrozenCounter = 0
        dlg.ShowDialog()
        dlg.Dispose()
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Details Viewed", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))
    End Sub

    Private Sub cmdLocate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLocate.Click
        ' Switches to the map and refreshes this instrument's GPS before searching, so the pushpin
        ' reflects its latest position. It uses the same "SAFEMTX" naming as RemovePin.
        vActiveView(vProlinxNum) = "Map"
        ShowMap()
        UpdateGPS(vToxXFrozen)
        Dim pin As MapPoint.Pushpin = AxMap.ActiveMap.FindPushpin(Replace(vToxXFrozen, "ToxX", "SAFEMTX"))
        ' The map only pans when a matching pushpin exists.
        If Not pin Is Nothing Then pin.GoTo()
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Locate", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))
    End Sub

    Private Sub cmdChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChange.Click

        'if the image view
        If vView = 2 Then

            'set params
            OpenFileDialog.InitialDirectory = XMLRead("torlebex/options/imagepath")
            ' Only the image view (vView 2) lets the background image be changed.
            OpenFileDialog.Filter = "Bitmaps & JPEGs (*.bmp, *.jpg, *.jpeg)|*.bmp; *.jpg; *.jpeg"

            'open dialog
            If OpenFileDialog.ShowDialog = DialogResult.OK Then

                'load image, then let go of the one it replaces
                Dim vOldImage As Image = ImageBox.Image
                ' Image.FromFile keeps the file open until the image is disposed, so disposing the
                ' replaced image releases both its file and its memory.
                ImageBox.Image = Image.FromFile(OpenFileDialog.FileName)
                If vOldImage IsNot Nothing Then vOldImage.Dispose()

                'write to database
                XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & "lastimage", OpenFileDialog.FileName)

            End If

        End If

        ' This entry is logged even when the dialog is cancelled or the map view is active.
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "Map Change Image")

    End Sub

#End Region

End Class
