''' <summary>The rules the live data path rests on, run on the started program's own routines.</summary>
Public Class RulesTests
    Inherits RunningProgram

    ''' <summary>Delta detector 16 is idle in the shipped settings, so the rules run there.</summary>
    Private Shared Sub Reset()
        ' Puts the inputs these tests change for detector 16 of system 4 back to a baseline, so
        ' each sequence starts from plain "Enabled" whatever an earlier test left behind. It only
        ' writes shared arrays, so callers run it on the form's thread inside OnUi.
        Main.vEnetError(4) = False
        Main.vDevPollCmdEnable(4, 16) = "1"
        Main.vDevPollCmdError(4, 16) = "0"
        Main.vDevCommCounter(4, 16) = 0
        Main.vDevFaultMainPower(1, 4, 16) = "False"
        Main.vDevAlarmAck(4, 16) = "False"
        Main.vDevHibernate(4, 16) = False
        Main.vDevStatus(4, 16, 1, 0) = Nothing
    End Sub

    ''' <summary>
    ''' One call is one evaluation pass: it runs the form's private status routine for system 4,
    ''' detector 16, then reads back what that routine stored. The poll-error test depends on
    ''' counting these passes.
    ''' </summary>
    Private Shared Function Status() As String
        CallForm("UpdateToxXStatus", 4, 16)
        Return Main.vToxXStatus(4, 16)
    End Function

    <Fact>
    Public Sub DetectorStatusTakesTheHighestCondition()
        ' The expected list reads as a priority ladder, where each added condition must outrank
        ' the one before it; for example, hibernate's "Sleep Mode" beats an acknowledged alarm.
        Started()
        Dim seen As New List(Of String)
        OnUi(Sub()
                 Reset()
                 seen.Add(Status())
                 Main.vDevFaultMainPower(1, 4, 16) = "True"
                 seen.Add(Status())
                 Main.vDevStatus(4, 16, 1, 0) = "Alarm"
                 seen.Add(Status())
                 Main.vDevAlarmAck(4, 16) = "True"
                 seen.Add(Status())
                 Main.vDevHibernate(4, 16) = True
                 seen.Add(Status())
                 ' The comm counter is preset to 6, so a single pass with a poll error reaches the
                 ' seventh error and shows "Comm Error".
                 Main.vDevCommCounter(4, 16) = 6
                 Main.vDevPollCmdError(4, 16) = "-11"
                 seen.Add(Status())
                 ' ENet error must outrank a disabled detector: it still reads "ENet Error" after
                 ' polling is disabled, and only "Disabled" once the ENet error clears.
                 Main.vEnetError(4) = True
                 seen.Add(Status())
                 Main.vDevPollCmdEnable(4, 16) = "0"
                 seen.Add(Status())
                 Main.vEnetError(4) = False
                 seen.Add(Status())
                 ' Ends with the detector disabled and one pass run, returning detector 16 to the
                 ' idle state the shipped settings give it, for later tests and the live form.
                 Reset()
                 Main.vDevPollCmdEnable(4, 16) = "0"
                 Status()
             End Sub)
        ' The nine entries match the nine recorded Status calls in order; the pass after the final
        ' Reset is not recorded.
        Assert.Equal({"Enabled", "Fault", "Alarm", "Ack Alarm", "Sleep Mode", "Comm Error", "ENet Error", "ENet Error", "Disabled"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub CommErrorNeedsSevenPollErrorsInARow()
        Started()
        Dim seen As New List(Of String)
        OnUi(Sub()
                 Reset()
                 ' From the baseline the counter is 0, so six error passes must all still read
                 ' "Enabled". One clean poll must also read "Enabled" before the next run of
                 ' errors begins.
                 Main.vDevPollCmdError(4, 16) = "-11"
                 For i As Integer = 1 To 6
                     seen.Add(Status())
                 Next
                 Main.vDevPollCmdError(4, 16) = "0"
                 seen.Add(Status())
                 Main.vDevPollCmdError(4, 16) = "-11"
                 ' Seven error passes in a row after the clean poll; only the status after the
                 ' last pass is kept.
                 For i As Integer = 1 To 7
                     Status()
                 Next
                 seen.Add(Main.vToxXStatus(4, 16))
                 Reset()
                 Main.vDevPollCmdEnable(4, 16) = "0"
                 Status()
             End Sub)
        ' seen holds six error passes plus the clean poll, all "Enabled", at indexes 0 to 6, then
        ' the "Comm Error" at index 7.
        Assert.All(seen.Take(7), Sub(s) Assert.Equal("Enabled", s))
        Assert.Equal("Comm Error", seen(7))
    End Sub

    <Fact>
    Public Sub KepwareUpdateAllDecodesBatterySensorReadingsAndDisable()
        Started()
        ' Handle gives the tag's index in the registered item list, and the update routine decodes
        ' the value by that index. A Prolinx4 ToxX_15 tag therefore lands in system 4, detector
        ' 15.
        Dim battery As Integer = Handle("Prolinx4.Tags.ToxX_15_Battery")
        Dim buckets As New List(Of String)
        ' The readings straddle each band edge: 5 gives "0", 10 and 24 give "25", 25 and 49 give
        ' "50", 50 and 74 give "75", and 75 gives "100".
        For Each reading As String In {"5", "10", "24", "25", "49", "50", "74", "75"}
            Kepware.KepwareUpdateAll(reading, battery)
            buckets.Add(Main.vDevBattery(4, 15))
        Next
        Assert.Equal({"0", "25", "25", "50", "50", "75", "75", "100"}, buckets.ToArray())

        ' A gas value of -99.0 must set the sensor's general fault flag and a real reading must
        ' clear it; a maximum of -99 must leave the stored max blank.
        Kepware.KepwareUpdateAll("-99.0", Handle("Prolinx4.Tags.ToxX_15_Sensor2_Gas_Value"))
        Assert.Equal("True", Main.vDevFaultType(4, 15, 2, Main.GEN_FAULT))
        Kepware.KepwareUpdateAll("12.5", Handle("Prolinx4.Tags.ToxX_15_Sensor2_Gas_Value"))
        Assert.Equal("False", Main.vDevFaultType(4, 15, 2, Main.GEN_FAULT))
        Kepware.KepwareUpdateAll("-99", Handle("Prolinx4.Tags.ToxX_15_Sensor2_Gas_Max"))
        Assert.Equal("", Main.vDevMax(4, 15, 2))

        ' Disable "True" sets the sensor status to "Disable". "False" clears it only while it
        ' still reads "Disable", so an "Alarm" set by hand survives.
        Dim disable As Integer = Handle("Prolinx4.Tags.ToxX_15_Sensor2_Disable")
        Kepware.KepwareUpdateAll("True", disable)
        Assert.Equal("Disable", Main.vDevStatus(4, 15, 2, 0))
        Kepware.KepwareUpdateAll("False", disable)
        Assert.Null(Main.vDevStatus(4, 15, 2, 0))
        Main.vDevStatus(4, 15, 2, 0) = "Alarm"
        Kepware.KepwareUpdateAll("False", disable)
        Assert.Equal("Alarm", Main.vDevStatus(4, 15, 2, 0))
        ' Empties the status so the alarm set for this check does not stay on detector 15 for
        ' other tests.
        Main.vDevStatus(4, 15, 2, 0) = Nothing
    End Sub

    <Fact>
    Public Sub ValuesAreFormattedForTheGrid()
        ' Gas values are rounded to one decimal (12.36 becomes "12.4", 0 becomes "0.0"), -99.9
        ' turns into an empty cell, and non-numeric text passes through unchanged.
        Assert.Equal("12.4", Kepware.EnumGasValue("12.36"))
        Assert.Equal("0.0", Kepware.EnumGasValue("0"))
        Assert.Equal("", Kepware.EnumGasValue("-99.9"))
        Assert.Equal("MID", Kepware.EnumGasValue("MID"))

        ' CWA readings: 0 reads "Clear", 20 and 70 map to named levels, and other numbers such as
        ' 15, or empty text, pass through as given.
        Assert.Equal("Clear", Kepware.EnumCWAValue("0"))
        Assert.Equal("Low G", Kepware.EnumCWAValue("20.00"))
        Assert.Equal("Hi H", Kepware.EnumCWAValue("70"))
        Assert.Equal("15", Kepware.EnumCWAValue("15"))
        Assert.Equal("", Kepware.EnumCWAValue(""))

        ' Unit codes 1 to 5 map to labels in order; 0 and 6 both give empty text.
        Assert.Equal({"", "% LEL", "%", "PPM", "mRem/hr", "mg/m3", ""}, {"0", "1", "2", "3", "4", "5", "6"}.Select(AddressOf Kepware.EnumUnits).ToArray())
        Assert.Equal("IR", Kepware.EnumGasLabel("~"))
    End Sub

    <Fact>
    Public Sub GatewayRollUpTakesEnetCommAlarmFaultInThatOrder()
        ' One detector drives system 4's roll-up. Fault comes first, then an alarm outranks it,
        ' six error overview passes still show "Alarm", and the seventh gives "Comm Error". Each
        ' UpdateOverview call therefore counts as a poll pass, as Status does.
        Started()
        Dim seen As New List(Of String)
        OnUi(Sub()
                 Reset()
                 Main.vDevFaultMainPower(1, 4, 16) = "True"
                 CallForm("UpdateOverview")
                 seen.Add(Main.vSafeComStatus(4))
                 ' The alarm is put on sensor 3, not sensor 1, so the roll-up is expected to look
                 ' across sensors.
                 Main.vDevStatus(4, 16, 3, 0) = "Alarm"
                 CallForm("UpdateOverview")
                 seen.Add(Main.vSafeComStatus(4))
                 Main.vDevPollCmdError(4, 16) = "-11"
                 For i As Integer = 1 To 6
                     CallForm("UpdateOverview")
                 Next
                 seen.Add(Main.vSafeComStatus(4))
                 CallForm("UpdateOverview")
                 seen.Add(Main.vSafeComStatus(4))
                 Main.vEnetError(4) = True
                 CallForm("UpdateOverview")
                 seen.Add(Main.vSafeComStatus(4))
                 ' With the ENet error cleared and the detector disabled, the system must read
                 ' "Enabled" although sensor 3 still says "Alarm", so a disabled detector drops
                 ' out of the roll-up.
                 Main.vDevPollCmdEnable(4, 16) = "0"
                 Main.vEnetError(4) = False
                 CallForm("UpdateOverview")
                 seen.Add(Main.vSafeComStatus(4))
                 ' Sensor 3 is cleared by hand because Reset only touches sensor 1.
                 Main.vDevStatus(4, 16, 3, 0) = Nothing
                 Reset()
                 Main.vDevPollCmdEnable(4, 16) = "0"
             End Sub)
        Assert.Equal({"Fault", "Alarm", "Alarm", "Comm Error", "ENet Error", "Enabled"}, seen.ToArray())
        ' Assert.Same compares references: system 4's icon must hold the very image instance the
        ' shared loader keeps.
        Assert.Same(LoadImagesProlinx.Instance.Prolinx(LoadImagesProlinx.ProlinxNumber.Four), OnUi(Function() Form.Prolinx4.Image))
    End Sub

    <Fact>
    Public Sub EventLogWritesFirstSightingsAndChangesOnly()
        Started()
        Dim lines As String() = Nothing
        Dim from As Integer
        OnUi(Sub()
                 Reset()
                 ' Starting disabled and counting the lines after that pass limits the check to
                 ' lines this sequence writes.
                 Main.vDevPollCmdEnable(4, 16) = "0"
                 Status()
                 from = Form.lstEventLog.Items.Count
                 Main.vDevPollCmdEnable(4, 16) = "1"
                 ' Two passes and two identical "Fault" calls must each write only once, so a
                 ' repeated state writes nothing; three lines are expected in all.
                 Status()
                 Status()
                 CallForm("UpdateSystemStatusEventLog", 4, "Fault")
                 CallForm("UpdateSystemStatusEventLog", 4, "Fault")
                 Main.vDevPollCmdEnable(4, 16) = "0"
                 Status()
                 lines = Form.lstEventLog.Items.Cast(Of Object)().Skip(from).Select(Function(o) o.ToString()).ToArray()
             End Sub)
        Assert.Equal(3, lines.Length)
        Assert.Contains("Warning", lines(0))
        ' The "Enabled" status appears as "Normal" in the log text.
        Assert.EndsWith("Delta Instrument: 16 - SAFEMTX to Normal from Disabled", lines(0))
        Assert.Contains("System ", lines(1))
        Assert.EndsWith("SAFECOM: Delta Fault", lines(1))
        Assert.EndsWith("Delta Instrument: 16 - SAFEMTX to Disabled from Normal", lines(2))
    End Sub

    <Fact>
    Public Sub SignalAndSensorTypeChangesAreLoggedForTheInstrumentGiven()
        Started()
        Dim lines As String() = Nothing
        OnUi(Sub()
                 Reset()
                 Status()
                 ' Counted after one pass from the baseline, so only lines caused by the signal
                 ' and sensor changes below are considered.
                 Dim from As Integer = Form.lstEventLog.Items.Count
                 Dim signal As String = Main.vDevSignal(4, 16)
                 Dim type As String = Main.vDevType(4, 16, 2)
                 ' Signal 50 then 90 must be logged as going from Low to Good signal strength; the
                 ' sensor type going from Cl2 to NH3 must name both types.
                 Main.vDevSignal(4, 16) = "50"
                 CallForm("UpdateRSSIEventLog", 4, 16)
                 Main.vDevSignal(4, 16) = "90"
                 CallForm("UpdateRSSIEventLog", 4, 16)
                 Main.vDevType(4, 16, 2) = "Cl2"
                 CallForm("UpdateSensorEventLog", 4, 16)
                 Main.vDevType(4, 16, 2) = "NH3"
                 CallForm("UpdateSensorEventLog", 4, 16)
                 lines = Form.lstEventLog.Items.Cast(Of Object)().Skip(from).Select(Function(o) o.ToString()).ToArray()
                 ' The saved signal and type are put back because Reset does not touch them.
                 Main.vDevSignal(4, 16) = signal
                 Main.vDevType(4, 16, 2) = type
                 Reset()
                 Main.vDevPollCmdEnable(4, 16) = "0"
                 Status()
             End Sub)
        ' Contains is used, not an exact count, because the first change away from the saved
        ' values may also write a line.
        Assert.Contains(lines, Function(l) l.EndsWith("Delta Instrument: 16 - SAFEMTX at Good signal strength from Low signal strength"))
        Assert.Contains(lines, Function(l) l.EndsWith("Delta Instrument: 16 - SAFEMTX Sensor: 2 Type: NH3 from Cl2"))
    End Sub

End Class
