''' <summary>The live data path, each part run from the program's start through its Simulation menu.</summary>
Public Class LiveDataTests
    Inherits RunningProgram

    <Fact>
    Public Sub ScanningShowsIconsGatewaysAndTheCycledSensorGrid()
        Simulating()
        ' The test waits for Panel3 to go empty before looking in the event log for the
        ' restore-configuration line.
        WaitFor(Function() OnUi(Function() Form.Panel3.Text) = "")
        Assert.Contains(EventLogLines(), Function(l) l.Contains("SAFECOM: ALPHA Restore SAFECOM Configuration"))
        ' Unit 1 shows its enabled icon, unit 4 its disabled icon, and gateway 3 its own numbered
        ' image rather than an alarm one.
        WaitFor(Function() OnUi(Function() Form.pictureBoxToxX01.Image Is LoadImagesSAFEMTX.Instance.Enabled() AndAlso
                                           Form.pictureBoxToxX04.Image Is LoadImagesSAFEMTX.Instance.Disabled() AndAlso
                                           Form.Prolinx3.Image Is LoadImagesProlinx.Instance.Prolinx(LoadImagesProlinx.ProlinxNumber.Three)))
        ' The sensor grid moves from unit to unit, so the test waits for unit 2, whose first
        ' sensor must read Cl2 in PPM and whose sixth, at index 5, must read Clear.
        WaitFor(Function() OnUi(Function() Form.Panel4.Text = "2" AndAlso Form.dataGridSensorData.CaptionText = "Unit 2 - Sensor Data" AndAlso Form.Status.Text = "ENABLED"))
        Assert.Equal("Cl2", Main.vGridType(0))
        Assert.Equal("PPM", Main.vGridUnits(0))
        Assert.Equal("Clear", Main.vGridValue(5))
    End Sub

    <Fact>
    Public Sub Unit1AlarmFreezesTheCycleColoursItsSensorAndLogsTheLevel()
        Simulating()
        Dim from As Integer = LogCount()
        Click(Form.mnuToxXUnit1AlarmSet)
        Try
            ' The simulated alarm on unit 1 is logged as sensor 6 at level 3, freezes the cycle on
            ' ToxX_01 and shows ALARM.
            WaitForLine(from, "Alpha Instrument:  1", "Sensor: 6", "Action: Level 3 Alarm")
            WaitFor(Function() Main.vFrozen AndAlso Main.vToxXFrozen = "ToxX_01" AndAlso OnUi(Function() Form.Status.Text) = "ALARM")
            ' Sensor 6 sits at zero-based index 5, as with vGridValue(5); FormatGridRow is called
            ' directly on this cell and must give it a red background.
            Dim cell As New DataGridFormatCellEventArgs(5, 1, Nothing)
            CallForm("FormatGridRow", Nothing, cell)
            Assert.Same(Brushes.Red, cell.BackBrush)
            ' The count is taken again before the clear, so only a Level 3 Normal line written
            ' afterwards can satisfy the wait.
            from = LogCount()
        Finally
            ' Clearing in Finally keeps the alarm from staying set in the shared OPC values for
            ' later tests.
            Click(Form.mnuToxXUnit1AlarmClear)
        End Try
        WaitForLine(from, "Alpha Instrument:  1", "Sensor: 6", "Action: Level 3 Normal")
        ' vToxXStatus takes the gateway number, then the unit number, so (1, 1) is Alpha's unit 1
        ' and (2, 1) is Bravo's unit 1.
        WaitFor(Function() Main.vToxXStatus(1, 1) = "Enabled")
        ResumeCycle()
    End Sub

    <Fact>
    Public Sub Unit1BatteryMenuChangesTheBarAndLogsTheChange()
        Simulating()
        SelectDetector(Form.pictureBoxToxX01)
        Dim from As Integer = LogCount()
        Try
            ' Battery Low moves unit 1 from Normal to Middle power: the bar goes to 50 and the
            ' middle picture replaces the full one; Battery High brings it back to 100.
            Click(Form.mnuToxXUnit1BatteryLow)
            WaitForLine(from, "Battery Change", "Alpha Instrument:  1", "at Middle power from Normal power")
            WaitFor(Function() OnUi(Function() Form.Battery.Value = 50 AndAlso Form.BatteryMidPic.Visible AndAlso Not Form.BatteryPic.Visible))
            from = LogCount()
            Click(Form.mnuToxXUnit1BatteryHigh)
            WaitForLine(from, "Battery Change", "Alpha Instrument:  1", "at Normal power from Middle power")
            WaitFor(Function() OnUi(Function() Form.Battery.Value = 100 AndAlso Form.BatteryPic.Visible))

            ' A unit that reports no battery reading yet keeps the bar and picture it had.
            OnUi(Sub()
                     Dim reading As String = Main.vDevBattery(1, 1)
                     Main.vDevBattery(1, 1) = ""
                     Try
                         ' UpdateDetails runs with the reading emptied, and the old reading is put
                         ' back in Finally so later updates see the real value.
                         CallForm("UpdateDetails")
                     Finally
                         Main.vDevBattery(1, 1) = reading
                     End Try
                 End Sub)
            Assert.True(OnUi(Function() Form.Battery.Value = 100 AndAlso Form.BatteryPic.Visible))
        Finally
            ResumeCycle()
        End Try
    End Sub

    <Fact>
    Public Sub Unit1DeviceFaultShowsFaultAndLogsMissingAndEndOfLife()
        Simulating()
        SelectDetector(Form.pictureBoxToxX01)
        Dim from As Integer = LogCount()
        ' One fault menu item gives two logged faults: sensor 1 Missing and sensor 3 End of Life.
        Click(Form.mnuToxXUnit1FaultSet)
        Try
            WaitForLine(from, "Sensor Fault", "Instrument:  1", "Sensor: 1", "Detail: Sensor Missing")
            WaitForLine(from, "Sensor Fault", "Instrument:  1", "Sensor: 3", "Detail: Sensor End of Life Fault")
            ' The fault arrays are zero-based, so sensor 3's EOL is at index 2 and sensor 1's
            ' Missing at index 0; sensor 3 must not also show a calibration fault.
            WaitFor(Function() Main.vToxXStatus(1, 1) = "Fault" AndAlso Main.vGridFaultEOL(2) = "EOL" AndAlso Main.vGridFaultMissing(0) = "Missing")
            Assert.True(String.IsNullOrEmpty(Main.vGridFaultCal(2)))
            Assert.Equal("FAULT", OnUi(Function() Form.Status.Text))
            from = LogCount()
        Finally
            Click(Form.mnuToxXUnit1FaultClear)
        End Try
        ' Both Normal lines are searched from the same count taken before the clear.
        WaitForLine(from, "Sensor: 3", "Action: Sensor End of Life Fault Normal")
        WaitForLine(from, "Sensor: 1", "Action: Sensor Missing Normal")
        WaitFor(Function() Main.vToxXStatus(1, 1) = "Enabled")
        ResumeCycle()
    End Sub

    <Fact>
    Public Sub Unit2AlarmSetsAndClears()
        Simulating()
        Dim from As Integer = LogCount()
        Click(Form.mnuToxXUnit2AlarmSet)
        Try
            ' Unit 2's alarm is logged as sensor 4 at level 1 and puts vToxXStatus(1, 2), Alpha's
            ' unit 2, in Alarm.
            WaitForLine(from, "Alpha Instrument:  2", "Sensor: 4", "Action: Level 1 Alarm")
            WaitFor(Function() Main.vToxXStatus(1, 2) = "Alarm")
        Finally
            Click(Form.mnuToxXUnit2AlarmClear)
        End Try
        WaitFor(Function() Main.vToxXStatus(1, 2) = "Enabled")
        ResumeCycle()
    End Sub

    <Fact>
    Public Sub BravoTriggerTurnsTheBravoGatewayToAlarm()
        Simulating()
        Click(Form.mnuBravoTriggerSet)
        Try
            ' The Bravo trigger must show the alarm image on gateway 2 and put Bravo's unit 1 in
            ' Alarm.
            WaitFor(Function() OnUi(Function() Form.Prolinx2.Image Is LoadImagesProlinx.Instance.Alarm) AndAlso Main.vToxXStatus(2, 1) = "Alarm")
        Finally
            Click(Form.mnuBravoTriggerClear)
        End Try
        WaitFor(Function() OnUi(Function() Form.Prolinx2.Image Is LoadImagesProlinx.Instance.Prolinx(LoadImagesProlinx.ProlinxNumber.Two)))
    End Sub

    <Fact>
    Public Sub EnetErrorShowsOnAlphaAndRestoresTheConfigurationWhenCleared()
        Simulating()
        Click(Form.mnuENetErrorSet)
        Try
            ' An ENet error is expected on both Alpha's unit 1 and gateway 1, with the alarm image
            ' on the gateway and the comm image on unit 2.
            WaitFor(Function() Main.vToxXStatus(1, 1) = "ENet Error" AndAlso Main.vSafeComStatus(1) = "ENet Error")
            WaitFor(Function() OnUi(Function() Form.Prolinx1.Image Is LoadImagesProlinx.Instance.Alarm AndAlso
                                               Form.pictureBoxToxX02.Image Is LoadImagesSAFEMTX.Instance.Comm()))
        Finally
            Dim from As Integer = LogCount()
            ' Clearing must log the restore line, after which unit 1 is Enabled again and unit 4's
            ' poll-enable value reads "0", matching the disabled icon unit 4 shows in the scanning
            ' test.
            Click(Form.mnuENetErrorClear)
            WaitForLine(from, "SAFECOM: ALPHA Restore SAFECOM Configuration")
        End Try
        WaitFor(Function() Main.vToxXStatus(1, 1) = "Enabled" AndAlso Main.vDevPollCmdEnable(1, 4) = "0")
    End Sub

    <Fact>
    Public Sub Unit3CommErrorSignalAndInstrumentType()
        Simulating()
        Click(Form.mnuToxXUnit3CommSet)
        Try
            ' A comm error on unit 3 sets Comm Error and the comm icon, and it is cleared in
            ' Finally before unit 3 is selected.
            WaitFor(Function() Main.vToxXStatus(1, 3) = "Comm Error")
            WaitFor(Function() OnUi(Function() Form.pictureBoxToxX03.Image Is LoadImagesSAFEMTX.Instance.Comm()))
        Finally
            Click(Form.mnuToxXUnit3CommClear)
        End Try
        WaitFor(Function() Main.vToxXStatus(1, 3) = "Enabled")

        SelectDetector(Form.pictureBoxToxX03)
        Try
            Dim from As Integer = LogCount()
            ' Low RSSI drops the signal bar to 0 with the low box shown; high RSSI logs the change
            ' back to Good.
            Click(Form.mnuToxXUnit3RSSILow)
            WaitForLine(from, "Alpha Instrument:  3", "at Low signal strength from Good signal strength")
            WaitFor(Function() OnUi(Function() Form.Signal.Value = 0 AndAlso Form.SignalBoxLow.Visible))
            from = LogCount()
            Click(Form.mnuToxXUnit3RSSIHi)
            WaitForLine(from, "Alpha Instrument:  3", "at Good signal strength from Low signal strength")

            ' Switching unit 3's instrument type swaps its icon set and moves the check mark
            ' between the two type menu items.
            Click(Form.mnuToxXUnit3InstrumentTypeSirius)
            WaitFor(Function() OnUi(Function() Form.pictureBoxToxX03.Image Is LoadImagesSirius.Instance.Enabled()))
            Assert.True(OnUi(Function() Form.mnuToxXUnit3InstrumentTypeSirius.Checked AndAlso Not Form.mnuToxXUnit3InstrumentTypeMTX.Checked))
        Finally
            ' The type is set back in Finally, and the last wait checks that vInstrumentType for
            ' unit 3 has returned to its first type.
            Click(Form.mnuToxXUnit3InstrumentTypeMTX)
            ResumeCycle()
        End Try
        WaitFor(Function() Main.vInstrumentType(1, 3) = Utils.InstrumentType.SAFEMTX)
    End Sub

End Class
