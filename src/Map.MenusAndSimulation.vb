' Menu and button handlers for the Map form. The first few open modal setup, options and about
' dialogs, exit after a confirmation, and reset the current unit's map file and stored
' coordinates. The rest drive a demo by writing string values to named OPC tags through OPCWrite,
' in two tag groups. Begin Simulation writes the baseline that the other simulation items change a
' few tags at a time, though nothing enforces that it ran first. Clear items write the opposite
' flag values to the tags their Set partner raised. The dialog handlers share the vStartup gate
' and log through ActionEvent.Instance, and the map reset works on vAppPath, vProlinx and the
' vLong2/vLat2 arrays.
Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region "Menu Handlers"

    ''' <summary>
    ''' Shows a Yes/No confirmation. Only Yes closes frmMap and ends the application; any other
    ''' answer leaves everything running.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Dim result As System.Windows.Forms.DialogResult = MessageBox.Show("Are you sure you want to exit?", "Notice", MessageBoxButtons.YesNo)
        If result = System.Windows.Forms.DialogResult.Yes Then
            frmMap.Close()
            ' frmMap is closed explicitly first, then Application.Exit stops the message loops and
            ' closes any forms still open.
            System.Windows.Forms.Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless vStartup is True. ShowDialog blocks until the Overview dialog closes, so
    ''' the log entry records that the user has left the dialog, not that it opened.
    ''' </summary>
    Private Sub mnuOverview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOverview.Click
        If vStartup Then
            Dim setup As New Overview
            setup.ShowDialog()
            setup = Nothing
            ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "Edit System Setup Dialog Viewed")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the setup handler: it runs only when vStartup is True, shows the dialog
    ''' modally and logs once the Options dialog closes.
    ''' </summary>
    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        If vStartup Then
            Dim options As New Options
            options.ShowDialog()
            options = Nothing
            ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "Edit Options Dialog Viewed")
        End If
    End Sub

    ''' <summary>
    ''' The About dialog opens every time; the demo-mode setting only decides whether Label3 is
    ''' shown first.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim about As New AboutForm
        ' Only the value "YES" at this settings path turns the label on and sets vDemoMode. Any
        ' other value, including an empty one, leaves both as they were, and vDemoMode is never
        ' set back to False here.
        If XML.XMLRead("torlebex/options/demomode") = "YES" Then
            about.Label3.Visible = True
            vDemoMode = True
        End If
        about.ShowDialog()
        about = Nothing
    End Sub

    ''' <summary>
    ''' Replaces the map for the unit chosen by vProlinx with the contents of Default.ptm, then
    ''' clears that unit's 16 stored coordinate pairs.
    ''' </summary>
    Private Sub cmdClearMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearMap.Click
        ' The file name is vAppPath plus vProlinx plus ".ptm". The current map is saved there
        ' first; the next two lines then load Default.ptm and save it over that same file, so the
        ' file ends up holding the default map.
        AxMap.SaveMapAs(vAppPath & vProlinx & ".ptm")
        AxMap.OpenMap(vAppPath & "Default.ptm")
        AxMap.SaveMapAs(vAppPath & vProlinx & ".ptm")
        ' The row index is the last character of vProlinx passed through CInt, so vProlinx must
        ' end in a digit or CInt throws. For example, a value ending in "2" zeroes vLong2(2,
        ' 1..16) and vLat2(2, 1..16).
        For i As Integer = 1 To 16
            vLong2(CInt(Microsoft.VisualBasic.Right(vProlinx, 1)), i) = 0
            vLat2(CInt(Microsoft.VisualBasic.Right(vProlinx, 1)), i) = 0
        Next
        ' Logged only after the file and array work; an exception above means no log entry is
        ' written.
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "Clear Map")
    End Sub

    ''' <summary>
    ''' Puts every simulated unit into a known starting state: no alarms, no poll errors, full
    ''' signal and no position. It also turns polling on for the active units and loads a full
    ''' sensor setup for each. Writes go out one tag at a time, in order, and every value is passed
    ''' as a string, including numbers and True/False.
    ''' </summary>
    Private Sub mnuBeginSim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBeginSim.Click
        ActionEvent.Instance.Log(Action.TypeEnum.DEMO, "Begin Simulation")
        ' Clears alarm levels 1 to 3 of sensors 1 to 6 on units 01, 02 and 03 of the first tag
        ' group, 6 × 3 × 3 = 54 writes. The second group's unit is not part of this loop.
        For i As Integer = 1 To 6
            Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor" & i & "_Alarm1", "False")
            Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor" & i & "_Alarm2", "False")
            Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor" & i & "_Alarm3", "False")

            Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor" & i & "_Alarm1", "False")
            Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor" & i & "_Alarm2", "False")
            Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor" & i & "_Alarm3", "False")

            Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor" & i & "_Alarm1", "False")
            Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor" & i & "_Alarm2", "False")
            Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor" & i & "_Alarm3", "False")
        Next
        ' Poll command error 0 for all four active units; the communication Clear item writes the
        ' same 0 back for unit 03.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Poll_Cmd_Error", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Poll_Cmd_Error", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Poll_Cmd_Error", "0")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Poll_Cmd_Error", "0")

        ' Signal strength starts at 100 on all four. The communication Set and Clear items later
        ' move unit 03 to 55 and then 85, not back to 100.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_RSSI", "100")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_RSSI", "100")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_RSSI", "100")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_RSSI", "100")

        ' Both axes start as "00"; the GPS Disable item writes the same pair, so it returns unit
        ' 01 to this starting state.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Longitude_Degrees", "00")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Latitude_Degrees", "00")

        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Longitude_Degrees", "00")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Latitude_Degrees", "00")

        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Longitude_Degrees", "00")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Latitude_Degrees", "00")

        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Longitude_Degrees", "00")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Latitude_Degrees", "00")

        'ToxX Poll Command Enable
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Poll_Cmd_Enable", "1")
        ' Only units 01 to 03 of the first group get polling enabled with "1" (the 01 write sits
        ' just above this line); 04 to 16 are written "0".
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Poll_Cmd_Enable", "1")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Poll_Cmd_Enable", "1")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_04_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_05_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_06_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_07_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_08_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_09_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_10_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_11_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_12_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_13_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_14_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_15_Poll_Cmd_Enable", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_16_Poll_Cmd_Enable", "0")

        ' The second group's single unit, ToxX_01, is enabled too, giving four polled units in
        ' all.
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Poll_Cmd_Enable", "1")

        ' ToxX Battery Voltage
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Battery", "70")

        ' ToxX Gas Alarm Labels
        ' ToxX #1
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Gas_Label", "O2")
        ' Label, value, units and setpoints for a sensor share the same SensorN part of the tag
        ' name. Changing a sensor here therefore means changing its matching lines in the blocks
        ' below.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor2_Gas_Label", "LEL")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_Gas_Label", "CO")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor4_Gas_Label", "VOC")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Gas_Label", "RAD")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Gas_Label", "CWA")
        ' ToxX Gas Values
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Gas_Value", "20.8")
        ' Sensor 1 starts at 20.8 and sensor 5 at 0.4, the rest at zero. The unit 01 Alarm Clear
        ' item restores sensor 5 to 0.4 and sensor 6 to 0.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor2_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor4_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Gas_Value", "0.4")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Gas_Value", "0")
        ' ToxX Gas Units (1=%LEL, 2=%VOL, 3=PPM, 4=uR/hr, 5=others)
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Units", "2")
        ' Read against the units key above: sensor 1 is 2 (%VOL), sensor 2 is 1 (%LEL), sensors 3
        ' and 4 are 3 (PPM), sensor 5 is 4 (uR/hr) and sensor 6 is 5 (others).
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor2_Units", "1")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor4_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Units", "4")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Units", "5")
        ' ToxX Gas Alarms
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Alarm1_SP", "19.5")
        ' Each sensor gets three setpoints, Alarm1 to Alarm3. Most rise from level 1 to 3, but
        ' sensor 1's are 19.5, 18.5 and 21.5, and sensor 6 takes the text levels LO, MID and HI
        ' instead of numbers.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Alarm2_SP", "18.5")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Alarm3_SP", "21.5")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor2_Alarm1_SP", "10")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor2_Alarm2_SP", "20")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor2_Alarm3_SP", "30")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_Alarm1_SP", "20")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_Alarm2_SP", "40")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_Alarm3_SP", "60")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor4_Alarm1_SP", "150")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor4_Alarm2_SP", "250")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor4_Alarm3_SP", "400")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Alarm1_SP", "5")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Alarm2_SP", "10")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Alarm3_SP", "15")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Alarm1_SP", "LO")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Alarm2_SP", "MID")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Alarm3_SP", "HI")

        ' ToxX #2
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Battery", "70")
        ' Unit 02 uses the same tag layout as unit 01 with its own labels; its Battery write is
        ' the line just above.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Gas_Label", "Cl2")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor2_Gas_Label", "NH3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor3_Gas_Label", "HCL")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Gas_Label", "VOC")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor5_Gas_Label", "RAD")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor6_Gas_Label", "CWA")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor2_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor3_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor5_Gas_Value", "0.2")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor6_Gas_Value", "0")
        ' Sensors 1 to 4 of unit 02 all use code 3 (PPM).
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor2_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor3_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor5_Units", "4")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor6_Units", "5")
        ' Sensors 1 and 3 of unit 02 use setpoints 1, 2 and 3. The unit 02 Alarm Set item later
        ' writes 20.0 to sensor 1 and sets only its Alarm1 flag.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Alarm1_SP", "1")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Alarm2_SP", "2")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Alarm3_SP", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor2_Alarm1_SP", "10")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor2_Alarm2_SP", "20")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor2_Alarm3_SP", "30")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor3_Alarm1_SP", "1")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor3_Alarm2_SP", "2")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor3_Alarm3_SP", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Alarm1_SP", "150")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Alarm2_SP", "250")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Alarm3_SP", "400")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor5_Alarm1_SP", "5")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor5_Alarm2_SP", "10")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor5_Alarm3_SP", "15")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor6_Alarm1_SP", "LO")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor6_Alarm2_SP", "MID")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor6_Alarm3_SP", "HI")

        ' ToxX #3
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Battery", "70")
        ' Unit 03 orders its sensors differently: VOC moves to sensor 1 and takes the 150/250/400
        ' setpoints, while H2S and CO at sensors 3 and 4 both use 20/40/60.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor1_Gas_Label", "VOC")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor2_Gas_Label", "LEL")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor3_Gas_Label", "H2S")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor4_Gas_Label", "CO")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor5_Gas_Label", "RAD")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor6_Gas_Label", "CWA")
        ' Sensor 1 of unit 03 starts at 0.6 and every other sensor at zero.
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor1_Gas_Value", "0.6")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor2_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor3_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor4_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor5_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor6_Gas_Value", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor1_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor2_Units", "1")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor3_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor4_Units", "3")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor5_Units", "4")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor6_Units", "5")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor1_Alarm1_SP", "150")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor1_Alarm2_SP", "250")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor1_Alarm3_SP", "400")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor2_Alarm1_SP", "10")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor2_Alarm2_SP", "20")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor2_Alarm3_SP", "30")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor3_Alarm1_SP", "20")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor3_Alarm2_SP", "40")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor3_Alarm3_SP", "60")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor4_Alarm1_SP", "20")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor4_Alarm2_SP", "40")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor4_Alarm3_SP", "60")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor5_Alarm1_SP", "5")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor5_Alarm2_SP", "10")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor5_Alarm3_SP", "15")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor6_Alarm1_SP", "LO")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor6_Alarm2_SP", "MID")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Sensor6_Alarm3_SP", "HI")

        ' ToxX #4 - Bravo
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Battery", "80")
        ' ToxX Gas Alarm Labels
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor1_Gas_Label", "O2")
        ' The second group's unit 01 repeats the first group's unit 01 line for line in labels,
        ' readings, units and setpoints; only its battery differs, 80 instead of 70.
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Gas_Label", "LEL")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor3_Gas_Label", "CO")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Gas_Label", "VOC")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor5_Gas_Label", "RAD")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor6_Gas_Label", "CWA")
        ' ToxX Gas Values
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor1_Gas_Value", "20.8")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor3_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor5_Gas_Value", "0.4")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor6_Gas_Value", "0")
        ' ToxX Gas Units (1=%LEL, 2=%VOL, 3=PPM, 4=uR/hr, 5=others)
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor1_Units", "2")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Units", "1")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor3_Units", "3")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Units", "3")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor5_Units", "4")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor6_Units", "5")
        ' ToxX Gas Alarms
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor1_Alarm1_SP", "19.5")
        ' These setpoints match the first group's unit 01. The trigger item later drives sensor 2
        ' to 24.3 against 10/20/30 and sensor 4 to 350 against 150/250/400, setting only the
        ' Alarm1 flag of each.
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor1_Alarm2_SP", "18.5")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor1_Alarm3_SP", "21.5")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Alarm1_SP", "10")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Alarm2_SP", "20")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Alarm3_SP", "30")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor3_Alarm1_SP", "20")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor3_Alarm2_SP", "40")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor3_Alarm3_SP", "60")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Alarm1_SP", "150")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Alarm2_SP", "250")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Alarm3_SP", "400")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor5_Alarm1_SP", "5")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor5_Alarm2_SP", "10")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor5_Alarm3_SP", "15")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor6_Alarm1_SP", "LO")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor6_Alarm2_SP", "MID")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor6_Alarm3_SP", "HI")

    End Sub

    ''' <summary>
    ''' Marks unit 01 faulted, with sensor 1 missing and sensor 3 flagged EOL. Begin Simulation
    ''' doesn't write these three tags, so they stay set until the Clear item runs.
    ''' </summary>
    Private Sub mnuToxXUnit1FaultSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1FaultSet.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Device_Fault", "True")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Missing", "True")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_EOL", "True")
    End Sub

    ''' <summary>
    ''' Writes False to exactly the three tags the Set item made True.
    ''' </summary>
    Private Sub mnuToxXUnit1FaultClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1FaultClear.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Device_Fault", "False")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor1_Missing", "False")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor3_EOL", "False")
    End Sub

    ''' <summary>
    ''' Raises unit 01's overall alarm and sensor 6's Alarm3 flag with a reading of 10. It also
    ''' lifts sensor 5 from 0.4 to 0.7 without writing any sensor 5 alarm flag.
    ''' </summary>
    Private Sub mnuToxXUnit1AlarmSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1AlarmSet.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Alarm", "True")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Gas_Value", "10")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Alarm3", "True")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Gas_Value", "0.7")
    End Sub

    ''' <summary>
    ''' Undoes the Set item; both readings return to 0 and 0.4, the values Begin Simulation wrote.
    ''' </summary>
    Private Sub mnuToxXUnit1AlarmClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1AlarmClear.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Alarm", "False")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Gas_Value", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor6_Alarm3", "False")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Sensor5_Gas_Value", "0.4")
    End Sub

    ''' <summary>
    ''' Battery presets for unit 01: 90 here, then 30 and 15 in the next two items, against the 70
    ''' Begin Simulation writes. Among these handlers only Begin Simulation restores 70.
    ''' </summary>
    Private Sub mnuToxXUnit1BatteryHigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1BatteryHigh.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Battery", "90")
    End Sub

    Private Sub mnuToxXUnit1BatteryMid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1BatteryMid.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Battery", "30")
    End Sub

    Private Sub mnuToxXUnit1BatteryLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1BatteryLow.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Battery", "15")
    End Sub

    ''' <summary>
    ''' Pushes one of two fixed coordinate pairs to unit 01 as decimal strings. Each GPS item writes
    ''' longitude first, then latitude, as separate tags.
    ''' </summary>
    Private Sub mnuToxXUnit1GPSLoc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1GPSLoc1.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Longitude_Degrees", "-80.1302")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Latitude_Degrees", "40.4344")
    End Sub

    Private Sub mnuToxXUnit1GPSLoc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1GPSLoc2.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Longitude_Degrees", "-81.6370")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Latitude_Degrees", "30.3228")
    End Sub

    ''' <summary>
    ''' Writes "00" to both axes, the same start value Begin Simulation uses.
    ''' </summary>
    Private Sub mnuToxXUnit1GPSDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit1GPSDisable.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Longitude_Degrees", "00")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Latitude_Degrees", "00")
    End Sub

    ''' <summary>
    ''' Raises unit 02's overall alarm plus Alarm1 on sensor 1 (reading 20.0) and sensor 4 (reading
    ''' 160.4). Alarm2 and Alarm3 stay as Begin Simulation left them.
    ''' </summary>
    Private Sub mnuToxXUnit2AlarmSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit2AlarmSet.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Alarm", "True")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Alarm1", "True")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Gas_Value", "20.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Alarm1", "True")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Gas_Value", "160.4")
    End Sub

    ''' <summary>
    ''' Resets the same five tags, with both readings back to 0.0.
    ''' </summary>
    Private Sub mnuToxXUnit2AlarmClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit2AlarmClear.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Alarm", "False")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Alarm1", "False")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor1_Gas_Value", "0.0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Alarm1", "False")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_02_Sensor4_Gas_Value", "0.0")
    End Sub

    ''' <summary>
    ''' Simulates a communication problem on unit 03: poll error -11 and RSSI dropped from 100 to
    ''' 55.
    ''' </summary>
    Private Sub mnuToxXUnit3CommSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit3CommSet.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Poll_Cmd_Error", "-11")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_RSSI", "55")
    End Sub

    ''' <summary>
    ''' Clears the error to 0 but sets RSSI to 85, not the 100 Begin Simulation wrote.
    ''' </summary>
    Private Sub mnuToxXUnit3CommClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToxXUnit3CommClear.Click
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_Poll_Cmd_Error", "0")
        Kepware.OPCWrite("Prolinx1.Tags.ToxX_03_RSSI", "85")
    End Sub

    ''' <summary>
    ''' Raises the alarm on the second group's unit 01: the overall flag plus Alarm1 on sensors 2
    ''' and 4, with readings 24.3 and 350. No item here clears these. Begin Simulation rewrites the
    ''' two readings to 0.0 but doesn't write these alarm flags.
    ''' </summary>
    Private Sub mnuBravoTriggerSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBravoTriggerSet.Click
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Alarm", "True")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Alarm1", "True")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor2_Gas_Value", "24.3")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Alarm1", "True")
        Kepware.OPCWrite("Prolinx2.Tags.ToxX_01_Sensor4_Gas_Value", "350")
    End Sub

#End Region

End Class
