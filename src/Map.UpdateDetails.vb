' Refreshes the map form's detail panel for the unit named by vToxXFrozen within the system
' selected by vProlinxNum. It reads the unit's status from Main and its per-sensor readings from
' the shared vDev arrays. From these it sets the unit picture and the battery and signal bars. It
' then clears and refills the form-level vGrid arrays: six slots for sensor figures, plus the
' vGridStatus2 fault table. Afterwards it sets the system title and unit tooltips, shows or hides
' the sensor grid, and calls UpdateDataGrid last, so that call runs on the values rebuilt here.
Option Strict Off
Option Explicit On

Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region "UpdateDetails"
    '-------------------------------------------------------------------------------
    'Procedure:     UpdateDetails
    '
    'Description:   Update the details in the data grid
    '
    'Parameters:    None
    '
    'Returns:       None
    '-------------------------------------------------------------------------------
    '
    Private Sub UpdateDetails()
        Dim k As Integer
        Dim vIndex As Integer
        Dim vToxXStatus As String
        Dim vGasFault As Boolean

        ' The unit number is the last two characters of vToxXFrozen, so "ToxX_07" reads status
        ' entry 7. That text must be numeric for CInt to convert it.
        vToxXStatus = Main.vToxXStatus(vProlinxNum, CInt(Microsoft.VisualBasic.Right(vToxXFrozen, 2)))
        ' Each grid array has its first six slots, one per sensor, reset to Nothing, so values
        ' from the unit shown before cannot carry over. VB compares Nothing as equal to "", and
        ' the empty-value tests further down rely on that.
        Array.Clear(vGridType, 0, 6)
        Array.Clear(vGridValue, 0, 6)
        Array.Clear(vGridUnits, 0, 6)
        Array.Clear(vGridMin, 0, 6)
        Array.Clear(vGridMax, 0, 6)
        Array.Clear(vGridAvg, 0, 6)
        Array.Clear(vGridAlm1, 0, 6)
        Array.Clear(vGridAlm2, 0, 6)
        Array.Clear(vGridAlm3, 0, 6)
        Array.Clear(vGridStatus, 0, 6)
        ' vGridStatus2 is indexed with two subscripts, and Array.Clear counts its elements in
        ' storage order, so 50 clears the fault table from its first element onward.
        ' vGridFaultMainPower only has its first three slots reset.
        Array.Clear(vGridStatus2, 0, 50)
        Array.Clear(vGridFaultMissing, 0, 6)
        Array.Clear(vGridFaultPower, 0, 6)
        Array.Clear(vGridFaultCal, 0, 6)
        Array.Clear(vGridFaultEOL, 0, 6)
        Array.Clear(vGridFaultMainPower, 0, 3)
        Array.Clear(vGridFaultSensor, 0, 6)

        ' Maps the selected unit name to its 1-based slot in the vDev arrays. A name outside
        ' ToxX_01 to ToxX_16 leaves vIndex at its starting value of 0.
        Select Case vToxXFrozen
            Case "ToxX_01"
                vIndex = 1
            Case "ToxX_02"
                vIndex = 2
            Case "ToxX_03"
                vIndex = 3
            Case "ToxX_04"
                vIndex = 4
            Case "ToxX_05"
                vIndex = 5
            Case "ToxX_06"
                vIndex = 6
            Case "ToxX_07"
                vIndex = 7
            Case "ToxX_08"
                vIndex = 8
            Case "ToxX_09"
                vIndex = 9
            Case "ToxX_10"
                vIndex = 10
            Case "ToxX_11"
                vIndex = 11
            Case "ToxX_12"
                vIndex = 12
            Case "ToxX_13"
                vIndex = 13
            Case "ToxX_14"
                vIndex = 14
            Case "ToxX_15"
                vIndex = 15
            Case "ToxX_16"
                vIndex = 16
        End Select

        ' Picks the detail picture from the unit's instrument type. Any type not listed falls back
        ' to the SAFEMTX picture.
        Select Case vInstrumentType(vProlinxNum, vIndex)

            Case Utils.InstrumentType.SAFEMTX
                pictureBoxActiveToxX.Image = LoadImagesSAFEMTX.Instance.Detail
            Case Utils.InstrumentType.Sirius
                pictureBoxActiveToxX.Image = LoadImagesSirius.Instance.Detail
            Case Utils.InstrumentType.HAZMATCAD
                pictureBoxActiveToxX.Image = LoadImagesHAZMATCAD.Instance.Detail
            Case Utils.InstrumentType.HAZMATCAD_Plus
                pictureBoxActiveToxX.Image = LoadImagesHAZMATCADPlus.Instance.Detail
            Case Utils.InstrumentType.MultiRAE_Plus
                pictureBoxActiveToxX.Image = LoadImagesMultiRAEPlus.Instance.Detail
            Case Utils.InstrumentType.QRAE_Plus
                pictureBoxActiveToxX.Image = LoadImagesQRAEPlus.Instance.Detail
            Case Utils.InstrumentType.ppbRAE
                pictureBoxActiveToxX.Image = LoadImagesPpbRAE.Instance.Detail
            Case Utils.InstrumentType.miniRAE_2000
                pictureBoxActiveToxX.Image = LoadImagesMiniRAE2000.Instance.Detail
            Case Utils.InstrumentType.Sentry
                pictureBoxActiveToxX.Image = LoadImagesSentry.Instance.Detail

            Case Else
                pictureBoxActiveToxX.Image = LoadImagesSAFEMTX.Instance.Detail

        End Select

        ' When the unit is disabled or its link reports an error, the bar is emptied but the
        ' normal battery picture is shown, and Label1 keeps its previous text.
        If vToxXStatus = "Disabled" Or vToxXStatus = "ENet Error" Or vToxXStatus = "Comm Error" Then
            Battery.Value = 0
            BatteryPic.Visible = True
            BatteryLowPic.Visible = False
            BatteryMidPic.Visible = False
        Else
            ' Raw values below 75 are a percentage, rounded down to the bar steps. Values of 200
            ' and above use a second scale: 200-209 gives 0, 210-224 gives 25, 225-249 gives 50,
            ' 250-274 gives 75. Everything else, including 75-199 and 275 up, shows 100. For
            ' example, 230 gives 50. An empty reading leaves the bar, pictures and label as they
            ' were.
            If vDevBattery(vProlinxNum, vIndex) <> "" Then
                ' The reading must be numeric text, because CInt converts it again in each test
                ' below.
                If CInt(vDevBattery(vProlinxNum, vIndex)) < 10 Then
                    Battery.Value = 0
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) < 25 Then
                    Battery.Value = 25
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) < 50 Then
                    Battery.Value = 50
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) < 75 Then
                    Battery.Value = 75
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) >= 200 And CInt(vDevBattery(vProlinxNum, vIndex)) < 210 Then
                    Battery.Value = 0
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) >= 200 And CInt(vDevBattery(vProlinxNum, vIndex)) < 225 Then
                    Battery.Value = 25
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) >= 200 And CInt(vDevBattery(vProlinxNum, vIndex)) < 250 Then
                    Battery.Value = 50
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) >= 200 And CInt(vDevBattery(vProlinxNum, vIndex)) < 275 Then
                    Battery.Value = 75
                Else
                    Battery.Value = 100
                End If
                ' The picture thresholds differ from the bar steps: below BATT_LOW is low, below
                ' BATT_MID is mid, and anything else is normal. A value of 200 or more therefore
                ' always shows the normal picture.
                If CInt(vDevBattery(vProlinxNum, vIndex)) < BATT_LOW Then
                    BatteryLowPic.Visible = True
                    BatteryMidPic.Visible = False
                    BatteryPic.Visible = False
                ElseIf CInt(vDevBattery(vProlinxNum, vIndex)) < BATT_MID Then
                    BatteryMidPic.Visible = True
                    BatteryPic.Visible = False
                    BatteryLowPic.Visible = False
                Else
                    BatteryPic.Visible = True
                    BatteryLowPic.Visible = False
                    BatteryMidPic.Visible = False
                End If
                ' Readings above 100 are labelled line power. So every value on the 200-and-up
                ' scale, and any value from 101 to 199, reads "Line Power", while 0 to 100 reads
                ' "Power".
                If CInt(vDevBattery(vProlinxNum, vIndex)) > 100 Then
                    Label1.Text = "Line Power"
                Else
                    Label1.Text = "Power"
                End If
            End If
        End If
        ' Each call starts from the normal signal picture, and only a reading under 80 swaps in
        ' the low picture. In the error states the bar drops to 0 but the normal picture stays.
        SignalBox.Visible = True
        SignalBoxLow.Visible = False
        If vToxXStatus = "Disabled" Or vToxXStatus = "ENet Error" Or vToxXStatus = "Comm Error" Then
            Signal.Value = 0
        Else
            If vDevSignal(vProlinxNum, vIndex) <> "" Then
                ' Signal bands are: under 80 gives 0, 80-85 gives 25, 86-90 gives 50, 91-95 gives
                ' 75, and 96 and up gives 100. For example, 88 fails the < 86 test and passes the
                ' < 91 test, giving 50.
                If CInt(vDevSignal(vProlinxNum, vIndex)) < 80 Then
                    Signal.Value = 0
                    SignalBoxLow.Visible = True
                    SignalBox.Visible = False
                ElseIf CInt(vDevSignal(vProlinxNum, vIndex)) < 86 Then
                    Signal.Value = 25
                ElseIf CInt(vDevSignal(vProlinxNum, vIndex)) < 91 Then
                    Signal.Value = 50
                ElseIf CInt(vDevSignal(vProlinxNum, vIndex)) < 96 Then
                    Signal.Value = 75
                Else
                    Signal.Value = 100
                End If
                ' The RSSI event log is only updated when a signal reading is present and the unit
                ' is not disabled or in an error state.
                UpdateRSSIEventLog(vProlinxNum, vIndex)
            End If
        End If

        ' Row 0 of vGridStatus2 holds unit-level faults: column 0 for main power and column 1 for
        ' the general fault. For a hibernating unit, both cells and the labels in
        ' vGridFaultMainPower stay cleared.
        If vDevHibernate(vProlinxNum, vIndex) = False Then
            vGridFaultMainPower(1) = "General Fault"
            If vDevFaultMainPower(1, vProlinxNum, vIndex) = "True" Then
                vGridStatus2(0, 1) = "Fault"
            Else
                vGridStatus2(0, 1) = ""
            End If
            ' Main power is checked after the general fault so that a main power fault can blank
            ' column 1. With both flags "True", only the main power fault is shown.
            vGridFaultMainPower(0) = "Main Power"
            If vDevFaultMainPower(0, vProlinxNum, vIndex) = "True" Then
                vGridStatus2(0, 0) = "Fault"
                vGridStatus2(0, 1) = ""
            Else
                vGridStatus2(0, 0) = ""
            End If
        End If


        ' Sensors are 1-based in the vDev arrays and 0-based in the vGrid arrays, so sensor k
        ' fills slot k - 1. vGridStatus2 uses row k, because row 0 holds the unit-level faults.
        For k = 1 To 6
            ' A sensor whose first status entry is "Disable" gets only that status. Its other
            ' slots stay cleared, so the second loop shows its figures as blank.
            If vDevStatus(vProlinxNum, vIndex, k, 0) = "Disable" Then
                vGridStatus(k - 1) = "Disable"
            ElseIf vGridStatus(k - 1) <> "Disable" Then
                ' For a hibernating unit every sensor slot, including its status, stays cleared.
                If vDevHibernate(vProlinxNum, vIndex) = False Then
                    vGridType(k - 1) = vDevType(vProlinxNum, vIndex, k)      ' sensor name
                    ' The displayed value goes through Kepware.EnumGasValue, but the -99 test on
                    ' the next line checks the raw reading.
                    vGridValue(k - 1) = Kepware.EnumGasValue(vDevValue(vProlinxNum, vIndex, k)) ' sensor value
                    ' Any raw value containing the text -99, such as -99 or -99.5, marks a sensor
                    ' fault in column 4 of row k. Like every sensor fault below, it also blanks
                    ' the general fault in row 0, so that fault is not shown alongside a specific
                    ' one.
                    If InStr(vDevValue(vProlinxNum, vIndex, k), "-99") <> 0 And vGasFault = False Then
                        vGridFaultSensor(k - 1) = "Fault"
                        vGridStatus2(k, 4) = "Fault"
                        vGridStatus2(0, 1) = ""
                    End If
                    vGridUnits(k - 1) = vDevUnits(vProlinxNum, vIndex, k)    ' sensor units
                    vGridMin(k - 1) = vDevMin(vProlinxNum, vIndex, k)        ' sensor min
                    vGridMax(k - 1) = vDevMax(vProlinxNum, vIndex, k)        ' sensor max
                    vGridAvg(k - 1) = vDevAvg(vProlinxNum, vIndex, k)        ' sensor average
                    vGridAlm1(k - 1) = vDevAlm1(vProlinxNum, vIndex, k)      ' sensor level 1
                    vGridAlm2(k - 1) = vDevAlm2(vProlinxNum, vIndex, k)      ' sensor level 2
                    vGridAlm3(k - 1) = vDevAlm3(vProlinxNum, vIndex, k)      ' sensor level 3
                    vGridStatus(k - 1) = vDevStatus(vProlinxNum, vIndex, k, 0) ' sensor status
                    ' Columns 0 to 3 of row k flag missing, power, calibration and end-of-life
                    ' faults, in that order. Each also gets a text label in its own array. The
                    ' flags are compared against the string "True".
                    If vDevFaultType(vProlinxNum, vIndex, k, MISSING_FAULT) = "True" And vDevHibernate(vProlinxNum, vIndex) = False Then
                        vGridFaultMissing(k - 1) = "Missing"
                        vGridStatus2(k, 0) = "Fault"
                        vGridStatus2(0, 1) = ""
                    End If
                    If vDevFaultType(vProlinxNum, vIndex, k, POWER_FAULT) = "True" And vDevHibernate(vProlinxNum, vIndex) = False Then
                        vGridFaultPower(k - 1) = "Power Fault"
                        vGridStatus2(k, 1) = "Fault"
                        vGridStatus2(0, 1) = ""
                    End If
                    If vDevFaultType(vProlinxNum, vIndex, k, CAL_FAULT) = "True" And vDevHibernate(vProlinxNum, vIndex) = False Then
                        vGridFaultCal(k - 1) = "Cal Fault"
                        vGridStatus2(k, 2) = "Fault"
                        vGridStatus2(0, 1) = ""
                    End If
                    If vDevFaultType(vProlinxNum, vIndex, k, EOL_FAULT) = "True" And vDevHibernate(vProlinxNum, vIndex) = False Then
                        vGridFaultEOL(k - 1) = "EOL"
                        vGridStatus2(k, 3) = "Fault"
                        vGridStatus2(0, 1) = ""
                    End If
                End If
            End If
        Next k
        ' A second pass over the same six slots, now 0-based. It runs only after every sensor has
        ' been filled or left cleared.
        For k = 0 To 5
            ' Readings in mg/m3 have their value, min, max and average passed through
            ' Kepware.EnumCWAValue. The value here has already been through EnumGasValue, so it is
            ' converted twice.
            If vGridUnits(k) = "mg/m3" And vDevHibernate(vProlinxNum, vIndex) = False Then
                vGridValue(k) = Kepware.EnumCWAValue(vGridValue(k))
                vGridMin(k) = Kepware.EnumCWAValue(vGridMin(k))
                vGridMax(k) = Kepware.EnumCWAValue(vGridMax(k))
                vGridAvg(k) = Kepware.EnumCWAValue(vGridAvg(k))
            End If
            ' An empty value blanks the statistics and alarm levels but leaves units, type and
            ' status. This includes a slot left cleared for a disabled or hibernating sensor.
            If vGridValue(k) = "" Then
                vGridMin(k) = ""
                vGridMax(k) = ""
                vGridAvg(k) = ""
                vGridAlm1(k) = ""
                vGridAlm2(k) = ""
                vGridAlm3(k) = ""
            End If

            ' Comm Error and ENet Error override every slot's status with "Comm", even slots
            ' marked "Disable". A unit whose status is "Disabled" keeps the per-sensor statuses
            ' read above.
            If vToxXStatus = "Comm Error" Then
                vGridStatus(k) = "Comm"
            End If

            If vToxXStatus = "ENet Error" Then
                vGridStatus(k) = "Comm"
            End If

        Next k
        ' The system title comes from the name label of the selected system. A vProlinx value
        ' other than Prolinx1 to Prolinx4 leaves the title and tooltips as they were.
        If vProlinx = "Prolinx1" Then
            SystemName.Text = lblProlinx1Name.Text & " System"
            ' The sixteen unit tooltips are rewritten only when the first one does not already
            ' contain this system's name. This skips the work on repeated refreshes but redoes it
            ' after switching systems. Chr(13) & Chr(10) splits each tooltip into a system line
            ' and a unit line.
            If InStr(1, toolTip1.GetToolTip(pictureBoxToxX01), lblProlinx1Name.Text) = 0 Then
                toolTip1.SetToolTip(pictureBoxToxX01, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #1")
                toolTip1.SetToolTip(pictureBoxToxX02, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #2")
                toolTip1.SetToolTip(pictureBoxToxX03, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #3")
                toolTip1.SetToolTip(pictureBoxToxX04, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #4")
                toolTip1.SetToolTip(pictureBoxToxX05, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #5")
                toolTip1.SetToolTip(pictureBoxToxX06, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #6")
                toolTip1.SetToolTip(pictureBoxToxX07, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #7")
                toolTip1.SetToolTip(pictureBoxToxX08, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #8")
                toolTip1.SetToolTip(pictureBoxToxX09, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #9")
                toolTip1.SetToolTip(pictureBoxToxX10, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #10")
                toolTip1.SetToolTip(pictureBoxToxX11, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #11")
                toolTip1.SetToolTip(pictureBoxToxX12, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #12")
                toolTip1.SetToolTip(pictureBoxToxX13, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #13")
                toolTip1.SetToolTip(pictureBoxToxX14, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #14")
                toolTip1.SetToolTip(pictureBoxToxX15, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #15")
                toolTip1.SetToolTip(pictureBoxToxX16, lblProlinx1Name.Text & Chr(13) & Chr(10) & "Unit #16")
            End If
        End If
        If vProlinx = "Prolinx2" Then
            SystemName.Text = lblProlinx2Name.Text & " System"
            ' Same refresh test and tooltip layout as the first system, using the second system's
            ' name.
            If InStr(1, toolTip1.GetToolTip(pictureBoxToxX01), lblProlinx2Name.Text) = 0 Then
                toolTip1.SetToolTip(pictureBoxToxX01, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #1")
                toolTip1.SetToolTip(pictureBoxToxX02, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #2")
                toolTip1.SetToolTip(pictureBoxToxX03, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #3")
                toolTip1.SetToolTip(pictureBoxToxX04, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #4")
                toolTip1.SetToolTip(pictureBoxToxX05, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #5")
                toolTip1.SetToolTip(pictureBoxToxX06, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #6")
                toolTip1.SetToolTip(pictureBoxToxX07, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #7")
                toolTip1.SetToolTip(pictureBoxToxX08, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #8")
                toolTip1.SetToolTip(pictureBoxToxX09, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #9")
                toolTip1.SetToolTip(pictureBoxToxX10, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #10")
                toolTip1.SetToolTip(pictureBoxToxX11, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #11")
                toolTip1.SetToolTip(pictureBoxToxX12, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #12")
                toolTip1.SetToolTip(pictureBoxToxX13, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #13")
                toolTip1.SetToolTip(pictureBoxToxX14, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #14")
                toolTip1.SetToolTip(pictureBoxToxX15, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #15")
                toolTip1.SetToolTip(pictureBoxToxX16, lblProlinx2Name.Text & Chr(13) & Chr(10) & "Unit #16")
            End If
        End If
        If vProlinx = "Prolinx3" Then
            SystemName.Text = lblProlinx3Name.Text & " System"
            ' Same refresh test and tooltip layout, using the third system's name.
            If InStr(1, toolTip1.GetToolTip(pictureBoxToxX01), lblProlinx3Name.Text) = 0 Then
                toolTip1.SetToolTip(pictureBoxToxX01, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #1")
                toolTip1.SetToolTip(pictureBoxToxX02, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #2")
                toolTip1.SetToolTip(pictureBoxToxX03, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #3")
                toolTip1.SetToolTip(pictureBoxToxX04, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #4")
                toolTip1.SetToolTip(pictureBoxToxX05, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #5")
                toolTip1.SetToolTip(pictureBoxToxX06, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #6")
                toolTip1.SetToolTip(pictureBoxToxX07, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #7")
                toolTip1.SetToolTip(pictureBoxToxX08, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #8")
                toolTip1.SetToolTip(pictureBoxToxX09, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #9")
                toolTip1.SetToolTip(pictureBoxToxX10, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #10")
                toolTip1.SetToolTip(pictureBoxToxX11, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #11")
                toolTip1.SetToolTip(pictureBoxToxX12, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #12")
                toolTip1.SetToolTip(pictureBoxToxX13, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #13")
                toolTip1.SetToolTip(pictureBoxToxX14, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #14")
                toolTip1.SetToolTip(pictureBoxToxX15, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #15")
                toolTip1.SetToolTip(pictureBoxToxX16, lblProlinx3Name.Text & Chr(13) & Chr(10) & "Unit #16")
            End If
        End If
        If vProlinx = "Prolinx4" Then
            SystemName.Text = lblProlinx4Name.Text & " System"
            ' Same refresh test and tooltip layout, using the fourth system's name.
            If InStr(1, toolTip1.GetToolTip(pictureBoxToxX01), lblProlinx4Name.Text) = 0 Then
                toolTip1.SetToolTip(pictureBoxToxX01, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #1")
                toolTip1.SetToolTip(pictureBoxToxX02, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #2")
                toolTip1.SetToolTip(pictureBoxToxX03, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #3")
                toolTip1.SetToolTip(pictureBoxToxX04, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #4")
                toolTip1.SetToolTip(pictureBoxToxX05, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #5")
                toolTip1.SetToolTip(pictureBoxToxX06, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #6")
                toolTip1.SetToolTip(pictureBoxToxX07, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #7")
                toolTip1.SetToolTip(pictureBoxToxX08, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #8")
                toolTip1.SetToolTip(pictureBoxToxX09, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #9")
                toolTip1.SetToolTip(pictureBoxToxX10, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #10")
                toolTip1.SetToolTip(pictureBoxToxX11, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #11")
                toolTip1.SetToolTip(pictureBoxToxX12, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #12")
                toolTip1.SetToolTip(pictureBoxToxX13, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #13")
                toolTip1.SetToolTip(pictureBoxToxX14, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #14")
                toolTip1.SetToolTip(pictureBoxToxX15, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #15")
                toolTip1.SetToolTip(pictureBoxToxX16, lblProlinx4Name.Text & Chr(13) & Chr(10) & "Unit #16")
            End If
        End If
        ' The status is shown in upper case; for example, "Comm Error" becomes "COMM ERROR". Only
        ' "Disabled" hides the sensor grid, while the error states keep it visible with "Comm"
        ' statuses.
        Status.Text = UCase(vToxXStatus)
        If vToxXStatus = "Disabled" Then
            dataGridSensorData.Visible = False
        Else
            dataGridSensorData.Visible = True
        End If

        ' UpdateDataGrid is called last, once every vGrid array and the fault table hold this
        ' call's values.
        UpdateDataGrid()
    End Sub
#End Region

End Class
