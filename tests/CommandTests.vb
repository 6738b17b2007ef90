''' <summary>Commands on a selected detector and the program's dialogs, from its start, against the OPC stand-in.</summary>
Public Class CommandTests
    Inherits RunningProgram

    <Fact>
    Public Sub SelectingEnablingAndDisablingADetectorAndSwitchingSystem()
        Simulating()
        SelectDetector(Form.pictureBoxToxX05)
        Try
            ' Before any command, only Enable, Disable and Cycle are expected to show for unit 5;
            ' Ack, Faults, Details, Locate and Send Msg stay hidden.
            Assert.True(OnUi(Function() Form.cmdEnable.Visible AndAlso Form.cmdDisable.Visible AndAlso Form.cmdCycle.Visible))
            Assert.False(OnUi(Function() Form.cmdAck.Visible OrElse Form.cmdFaults.Visible OrElse Form.cmdDetails.Visible OrElse Form.cmdLocate.Visible OrElse Form.cmdSendMsg.Visible))

            ' The count taken here is passed to WaitForLine, so that only log lines written after
            ' this click can match.
            Dim from As Integer = LogCount()
            Click(Form.cmdEnable)
            ' Enabling is checked in three places: the poll-enable OPC tag reads "1", the XML
            ' setting reads YES, and then a log line and the enabled icon follow.
            Assert.Equal("1", OpcValue("Prolinx1.Tags.ToxX_05_Poll_Cmd_Enable"))
            Assert.Equal("YES", XML.XMLRead("torlebex/systems/prolinx1/toxx_05/enabled"))
            WaitForLine(from, "Alpha Instrument:  5 - SAFEMTX Enabled")
            WaitFor(Function() OnUi(Function() Form.pictureBoxToxX05.Image Is LoadImagesSAFEMTX.Instance.Enabled()))
        Finally
            ' Disable runs in Finally so unit 5 goes back to disabled even when an enable check
            ' fails, leaving the shared OPC values and XML as later tests expect.
            Click(Form.cmdDisable)
        End Try
        ' Disabling writes "0" to the tag and leaves the XML enabled value as an empty string, not
        ' NO as a gateway's does.
        Assert.Equal("0", OpcValue("Prolinx1.Tags.ToxX_05_Poll_Cmd_Enable"))
        Assert.Equal("", XML.XMLRead("torlebex/systems/prolinx1/toxx_05/enabled"))
        WaitFor(Function() OnUi(Function() Form.pictureBoxToxX05.Image Is LoadImagesSAFEMTX.Instance.Disabled()))
        ' The test expects no cycle to be left frozen once unit 5 is disabled.
        Assert.False(Main.vFrozen)

        Dim switched As Integer = LogCount()
        ' Switching to Bravo and back to Alpha must log both activations, both searched from the
        ' same count.
        CallForm("Prolinx2_Click", Form.Prolinx2, EventArgs.Empty)
        CallForm("Prolinx1_Click", Form.Prolinx1, EventArgs.Empty)
        WaitForLine(switched, "SAFECOM: Bravo Activated")
        WaitForLine(switched, "SAFECOM: Alpha Activated")
        ' With gateway 3 disabled its click is expected to change nothing, so Prolinx1 stays the
        ' active system; the status is set back to Enabled at once for later tests.
        OnUi(Sub() Main.vSafeComStatus(3) = "Disabled")
        CallForm("Prolinx3_Click", Form.Prolinx3, EventArgs.Empty)
        OnUi(Sub() Main.vSafeComStatus(3) = "Enabled")
        Assert.Equal("Prolinx1", Main.vProlinx)

        ' A poll time that is not a number is logged, and the rest of the change still takes place.
        XML.XMLWrite("torlebex/options/polltime", "x")
        Try
            ' Even with the bad poll time, the switch must still show Bravo's name and leave all
            ' three timers running.
            CallForm("Prolinx2_Click", Form.Prolinx2, EventArgs.Empty)
            Assert.Equal("Bravo System", OnUi(Function() Form.SystemName.Text))
            Assert.True(OnUi(Function() Form.DwellTimer.Enabled AndAlso Form.CycleTimer.Enabled AndAlso Form.UpdateTimer.Enabled))
        Finally
            ' The poll time goes back to "2" and Alpha is reselected in Finally, before LOG.TXT is
            ' checked for the error line.
            XML.XMLWrite("torlebex/options/polltime", "2")
            CallForm("Prolinx1_Click", Form.Prolinx1, EventArgs.Empty)
        End Try
        Assert.Contains("System Change Error", SharedText(Path.Combine(AppDir, "LOG.TXT")))
    End Sub

    <Fact>
    Public Sub CommandSendsTheChosenCommandThroughIndirectWrite()
        Simulating()
        SelectDetector(Form.pictureBoxToxX02)
        Try
            Begin(Sub() Form.cmdAck.PerformClick())
            Answer(Dialog("Transmit Command"), "Cancel")
            ' Cancelling the first dialog must send nothing, so Write_Trigger keeps "0".
            Assert.Equal("0", OpcValue("Prolinx1.Tags.ToxX_02_Write_Trigger"))

            ' The button is enabled again only once the first dialog's ShowDialog has returned.
            WaitFor(Function() OnUi(Function() Form.cmdAck.Enabled))
            Dim from As Integer = LogCount()
            Begin(Sub() Form.cmdAck.PerformClick())
            Dim transmit As TransmitForm = CType(Dialog("Transmit Command"), TransmitForm)
            ' RadioButton4 is expected disabled here, where no Sleep Mode status was set first,
            ' unlike the command-rules test.
            Assert.False(OnUi(Function() transmit.RadioButton4.Enabled))
            OnUi(Sub() transmit.RadioButton1.Checked = True)
            Answer(transmit, "OK")
            WaitForLine(from, "Alpha Instrument:  2 - SAFEMTX Acknowledge Sent")
            ' RadioButton1 is expected to write address 34, with register, type and trigger all 1,
            ' to unit 2's tags, and the progress bar must be hidden again afterwards.
            Assert.Equal({"34", "1", "1", "1"}, {"Write_Address", "Write_Register", "Write_Type", "Write_Trigger"}.Select(Function(t) OpcValue("Prolinx1.Tags.ToxX_02_" & t)).ToArray())
            Assert.False(OnUi(Function() Form.ProgressBar.Visible))
        Finally
            ' ResumeCycle runs in Finally so the cycle goes on for later tests even when a check
            ' fails.
            ResumeCycle()
        End Try
    End Sub

    <Fact>
    Public Sub MessageIsUpperCasedLimitedToTenCharactersAndWritten()
        Simulating()
        SelectDetector(Form.pictureBoxToxX01)
        Try
            Assert.True(OnUi(Function() Form.cmdSendMsg.Visible))
            Dim from As Integer = LogCount()
            Begin(Sub() Form.cmdSendMsg.PerformClick())
            ' "evacuate now" has 12 characters, two over the limit, so a second dialog with an
            ' empty title must be dismissed and the text asked for again; "leave" fits and is
            ' written upper-cased as LEAVE.
            Answer(Dialog("Torlebex"), "OK", "evacuate now")
            Answer(Dialog(""), "OK")
            Answer(Dialog("Torlebex"), "OK", "leave")
            WaitForLine(from, "Alpha Instrument:  1 - SAFEMTX Message Sent - LEAVE")
            Assert.Equal("LEAVE", OpcValue("Prolinx1.Tags.ToxX_01_Message"))
        Finally
            ResumeCycle()
        End Try
    End Sub

    <Fact>
    Public Sub FaultsAndDetailsDialogsShowTheSelectedDetector()
        Simulating()
        SelectDetector(Form.pictureBoxToxX01)
        Try
            Dim from As Integer = LogCount()
            Begin(Sub() Form.cmdFaults.PerformClick())
            Dim faults As Faults = CType(Dialog("Instrument 1 - SAFEMTX"), Faults)
            Dim faultRows As DataTable = OnUi(Function() CType(faults.DataGrid.DataSource, DataTable))
            ' Row 0 holds the six fault column names as text, and the table has 7 rows in all.
            Assert.Equal({"Sensor", "Missing", "Power", "Calibration", "End of Life", "General"}, faultRows.Rows(0).ItemArray.Select(Function(o) o.ToString()).ToArray())
            Assert.Equal(7, faultRows.Rows.Count)
            Answer(faults, "Close")
            WaitForLine(from, "Alpha Instrument:  1 - SAFEMTX Faults Viewed")

            Begin(Sub() Form.cmdDetails.PerformClick())
            Dim details As Details = CType(Dialog("Instrument 1 - SAFEMTX"), Details)
            Dim detailRows As DataTable = OnUi(Function() CType(details.DataGrid.DataSource, DataTable))
            ' Row 5, the sixth row, is expected to read CWA under Type and HI under Alm3 for unit
            ' 1.
            Assert.Equal("CWA", detailRows.Rows(5)("Type"))
            Assert.Equal("HI", detailRows.Rows(5)("Alm3"))
            Answer(details, "Close")
            WaitForLine(from, "Alpha Instrument:  1 - SAFEMTX Details Viewed")
        Finally
            ResumeCycle()
        End Try
    End Sub

    <Fact>
    Public Sub SetupSystemShowsGatewaysAndOpensEachGatewaysStatus()
        Simulating()
        Begin(Sub() Form.mnuOverview.PerformClick())
        Dim setup As Overview = CType(Dialog("System Configuration"), Overview)
        ' Gateway 3's name reads Charlie at once, while gateway 2's address label is waited for,
        ' and it is expected to show the address with .0 added.
        Assert.Equal("Charlie", OnUi(Function() setup.lblProlinx3Name.Text))
        WaitFor(Function() OnUi(Function() setup.lblProlinx2Address.Text) = "127.0.0.2.0")

        ' Double-clicking gateway 4 opens its status dialog, found by the title Delta, the
        ' gateway's name.
        Begin(Sub() CallOn(setup, "Status_DoubleClick", setup.Prolinx4, EventArgs.Empty))
        Dim status As Status = CType(Dialog("Delta"), Status)
        Assert.Equal("0", OnUi(Function() status.lblModel.Text))
        OnUi(Sub() status.Close())

        ' Renaming to Echo must update both the main form's label and the XML; the name is then
        ' set back to Delta for later tests.
        Begin(Sub() setup.cmdProlinx4Name.PerformClick())
        Answer(Dialog("Input"), "OK", "Echo")
        Assert.Equal("Echo", OnUi(Function() Form.lblProlinx4Name.Text))
        Assert.Equal("Echo", XML.XMLRead("torlebex/systems/prolinx4/name"))
        Begin(Sub() setup.cmdProlinx4Name.PerformClick())
        Answer(Dialog("Input"), "OK", "Delta")

        Begin(Sub() setup.cmdProlinx4Address.PerformClick())
        Answer(Dialog("Input"), "OK", "127.0.0.9")
        Assert.Equal("127.0.0.9", XML.XMLRead("torlebex/systems/prolinx4/ip"))
        Assert.Equal("127.0.0.9.0", OpcValue("Prolinx4.Tags._System._DeviceID"))
        Begin(Sub() setup.cmdProlinx4Address.PerformClick())
        Answer(Dialog("Input"), "OK", "127.0.0.4")

        Begin(Sub() setup.cmdDefaults.PerformClick())
        ' Answering No to the defaults question must leave the stored addresses as they were,
        ' checked on gateway 1's 127.0.0.1.
        Answer(Dialog("Confirm"), "No")
        Assert.Equal("127.0.0.1", XML.XMLRead("torlebex/systems/prolinx1/ip"))

        ' Disable runs through Begin and its result is waited for, while Enable runs straight in
        ' OnUi and is checked at once; disabling stores NO and sets gateway 4's status to
        ' Disabled.
        Begin(Sub() setup.cmdProlinx4Disable.PerformClick())
        WaitFor(Function() XML.XMLRead("torlebex/systems/prolinx4/enabled") = "NO")
        Assert.Equal("Disabled", Main.vSafeComStatus(4))
        OnUi(Sub() setup.cmdProlinx4Enable.PerformClick())
        Assert.Equal("YES", XML.XMLRead("torlebex/systems/prolinx4/enabled"))

        Dim from As Integer = LogCount()
        ' Closing the setup dialog with OK is expected to write its "viewed" log line.
        Answer(setup, "OK")
        WaitForLine(from, "Edit System Setup Dialog Viewed")
    End Sub

    <Fact>
    Public Sub OptionsSaveTheTimesAndApplyTheIntervals()
        Started()
        Begin(Sub() Form.mnuOptions.PerformClick())
        Dim options As Options = CType(Dialog("Options"), Options)
        ' The dialog opens with the stored cycle time 5; changing it to 7 and cancelling must keep
        ' "5" in the XML.
        Assert.Equal(5D, OnUi(Function() options.CycleTime.Value))
        OnUi(Sub() options.CycleTime.Value = 7)
        Answer(options, "Cancel")
        Assert.Equal("5", XML.XMLRead("torlebex/options/cycletime"))

        Begin(Sub() Form.mnuOptions.PerformClick())
        options = CType(Dialog("Options"), Options)
        Dim folder As String = Path.Combine(AppDir, "Site Pictures")
        OnUi(Sub()
                 options.CycleTime.Value = 6
                 options.LogAll.Checked = True
                 ' Typed key by key, as the text box takes a user's input.
                 Dim wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                 For Each key As Char In folder
                     ' &H102 is WM_CHAR, with the character's code as its wParam, so the folder
                     ' path goes into ImagePath one key at a time.
                     wndProc.Invoke(options.ImagePath, {Message.Create(options.ImagePath.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
                 Next
             End Sub)
        ' LogAll_Click is called directly after LogAll is checked, and must check the alarm and
        ' fault boxes as well.
        CallOn(options, "LogAll_Click", options.LogAll, EventArgs.Empty)
        Assert.True(OnUi(Function() options.LogAlarm.Checked AndAlso options.LogFault.Checked))
        Answer(options, "OK")
        Assert.Equal("6", XML.XMLRead("torlebex/options/cycletime"))
        Assert.Equal(folder, XML.XMLRead("torlebex/options/imagepath"))
        ' The saved cycle time of 6 seconds becomes a CycleTimer interval of 6 × 1000 = 6000 ms.
        Assert.Equal(6000, OnUi(Function() Form.CycleTimer.Interval))
        ' The cycle time, image path and timer interval are put back to 5, empty and 5000 so later
        ' tests start from the same settings.
        XML.XMLWrite("torlebex/options/cycletime", "5")
        XML.XMLWrite("torlebex/options/imagepath", "")
        OnUi(Sub() Form.CycleTimer.Interval = 5000)
    End Sub

    <Fact>
    Public Sub AboutManualAndExitQuestion()
        Started()
        Begin(Sub() Form.mnuAbout.PerformClick())
        Dim about As AboutForm = CType(Dialog("AboutForm"), AboutForm)
        ' Label3 on the about box is expected to be hidden.
        Assert.False(OnUi(Function() about.Label3.Visible))
        OnUi(Sub() about.Close())

        Dim manual As String = Path.Combine(AppDir, "TORLEBEXManual.pdf")
        ' A file holding just a PDF header is enough for the manual to be found; Opened is
        ' expected to return the path the program hands to the opener.
        File.WriteAllText(manual, "%PDF-1.4")
        Try
            Assert.Equal({manual}, Opened(Sub() Begin(Sub() Form.mnuManual.PerformClick())))
        Finally
            File.Delete(manual)
        End Try
        ' With the manual deleted, the same menu item must show an Information dialog instead.
        Begin(Sub() Form.mnuManual.PerformClick())
        Answer(Dialog("Information"), "OK")

        Begin(Sub() Form.mnuExit.PerformClick())
        ' Answering No to the exit question must keep the main form visible.
        Answer(Dialog("Notice"), "No")
        Assert.True(OnUi(Function() Form.Visible))
    End Sub

    <Fact>
    Public Sub LogoHandsTheVendorAddressToTheDesktopOpener()
        Started()
        ' The logo click is expected to hand exactly one web address to the opener.
        Assert.Equal({"http://www.vendor.example"}, Opened(Sub() CallForm("ELRONEXLogo_Click", Form.ELRONEXLogo, EventArgs.Empty)))
    End Sub

End Class
