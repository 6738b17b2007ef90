''' <summary>
''' Windows form for viewing and editing the names and addresses of four systems. Names and
''' addresses are kept in XML settings through XMLRead and XMLWrite, and addresses are also pushed
''' to OPC tags through IPWrite. On load it fills the labels from settings, refreshes the addresses
''' from the shared OPC arrays (vOPCItemID, vOPCValue, vOPCTagCount), then starts PollTimer, which
''' repeats that refresh on every tick until the form closes. Name edits are mirrored onto
''' Main.frmMap, and the enable/disable buttons set entries of the shared vSafeComStatus array as
''' well as an "enabled" setting. Double-clicking a status control sets the shared vStat before
''' opening a Status dialog modally.
''' </summary>
Public Class Overview
	Inherits System.Windows.Forms.Form

	Private Sub Overview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		lblProlinx1Name.Text = XMLRead("torlebex/systems/prolinx1/name")
		lblProlinx2Name.Text = XMLRead("torlebex/systems/prolinx2/name")
		lblProlinx3Name.Text = XMLRead("torlebex/systems/prolinx3/name")
		lblProlinx4Name.Text = XMLRead("torlebex/systems/prolinx4/name")

		lblProlinx1Address.Text = XMLRead("torlebex/systems/prolinx1/ip")
		lblProlinx2Address.Text = XMLRead("torlebex/systems/prolinx2/ip")
		lblProlinx3Address.Text = XMLRead("torlebex/systems/prolinx3/ip")
		lblProlinx4Address.Text = XMLRead("torlebex/systems/prolinx4/ip")

		' Refreshing before the timer starts makes the labels show the current OPC values at once
		' rather than after the first tick. Any matching tag value replaces the address just read
		' from XML.
		UpdateForm()
		PollTimer.Start()
	End Sub

	Private Sub Overview_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Stopping the timer here keeps Tick from calling UpdateForm on a form that is closing.
		PollTimer.Stop()
	End Sub

	Private Sub cmdDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaults.Click
		Dim vResult As DialogResult
		vResult = MessageBox.Show("Are you sure you want to restore default settings?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
		' A No answer jumps to the label at the end of the method and skips every write below it.
		If vResult = DialogResult.No Then GoTo dialog_cancel

		' The labels are set first because the XML and OPC writes below take their values from the
		' label text, so these steps must stay before the writes.
		lblProlinx1Name.Text = "Alpha"
		lblProlinx2Name.Text = "Bravo"
		lblProlinx3Name.Text = "Charlie"
		lblProlinx4Name.Text = "Delta"

		lblProlinx1Address.Text = "192.168.0.2"
		lblProlinx2Address.Text = "192.168.0.3"
		lblProlinx3Address.Text = "192.168.0.4"
		lblProlinx4Address.Text = "192.168.0.5"

		XMLWrite("torlebex/systems/prolinx1/name", lblProlinx1Name.Text)
		XMLWrite("torlebex/systems/prolinx2/name", lblProlinx2Name.Text)
		XMLWrite("torlebex/systems/prolinx3/name", lblProlinx3Name.Text)
		XMLWrite("torlebex/systems/prolinx4/name", lblProlinx4Name.Text)

		XMLWrite("torlebex/systems/prolinx1/ip", lblProlinx1Address.Text)
		XMLWrite("torlebex/systems/prolinx2/ip", lblProlinx2Address.Text)
		XMLWrite("torlebex/systems/prolinx3/ip", lblProlinx3Address.Text)
		XMLWrite("torlebex/systems/prolinx4/ip", lblProlinx4Address.Text)

		IPWrite("Prolinx1.Tags._System._DeviceID", lblProlinx1Address.Text & ".0")
		IPWrite("Prolinx2.Tags._System._DeviceID", lblProlinx2Address.Text & ".0")
		IPWrite("Prolinx3.Tags._System._DeviceID", lblProlinx3Address.Text & ".0")
		IPWrite("Prolinx4.Tags._System._DeviceID", lblProlinx4Address.Text & ".0")

dialog_cancel:

	End Sub

	Private Sub PollTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
		UpdateForm()
	End Sub

	Private Sub UpdateForm()
		Try
			Dim i As Integer
			' The shared arrays are read as 1-based up to vOPCTagCount. With a count of 0 nothing
			' changes. If a tag ID appears more than once, the last matching entry sets the label.
			For i = 1 To vOPCTagCount
				If vOPCItemID(i) = "Prolinx1.Tags._System._DeviceID" Then lblProlinx1Address.Text = vOPCValue(i)
				If vOPCItemID(i) = "Prolinx2.Tags._System._DeviceID" Then lblProlinx2Address.Text = vOPCValue(i)
				If vOPCItemID(i) = "Prolinx3.Tags._System._DeviceID" Then lblProlinx3Address.Text = vOPCValue(i)
				If vOPCItemID(i) = "Prolinx4.Tags._System._DeviceID" Then lblProlinx4Address.Text = vOPCValue(i)
			Next
		Catch ex As Exception
			' Any exception, such as an index past the end of the arrays, is reported in a message
			' box. Because the timer calls this method, the message reappears on each tick for as
			' long as the failure lasts.
			MessageBox.Show("Update frmOverview Failed with Exception " & ex.Message, "OPC Error", MessageBoxButtons.OK)
		End Try
	End Sub

	Private Sub cmdProlinx1Address_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx1Address.Click
		' The prompt's default comes from the stored XML setting, not from the label, which
		' UpdateForm may already have replaced with an OPC value.
		Dim input As String = InputBox("Enter New IP Address", "Input", XMLRead("torlebex/systems/prolinx1/ip"))
		' InputBox returns an empty string on Cancel, so cancelling or entering nothing leaves the
		' label, the setting and the tag unchanged.
		If input = "" Then Exit Sub
		lblProlinx1Address.Text = input
		XMLWrite("torlebex/systems/prolinx1/ip", lblProlinx1Address.Text)
		' The ".0" suffix matches the format written by cmdDefaults_Click and by the other address
		' handlers.
		IPWrite("Prolinx1.Tags._System._DeviceID", lblProlinx1Address.Text & ".0")
	End Sub

	Private Sub cmdProlinx1Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx1Name.Click
		Dim input As String = InputBox("Enter New System Code Name", "Input", lblProlinx1Name.Text)
		If input = "" Then Exit Sub
		lblProlinx1Name.Text = input
		' The map form's matching label is updated too, so both forms show the same name without a
		' reload. This line assumes Main.frmMap exists.
		Main.frmMap.lblProlinx1Name.Text = input
		XMLWrite("torlebex/systems/prolinx1/name", lblProlinx1Name.Text)
	End Sub

	Private Sub cmdProlinx2Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx2Name.Click
		Dim input As String = InputBox("Enter New System Code Name", "Input", lblProlinx2Name.Text)
		' An empty entry or Cancel leaves the name unchanged here as well.
		If input = "" Then Exit Sub
		lblProlinx2Name.Text = input
		Main.frmMap.lblProlinx2Name.Text = input
		XMLWrite("torlebex/systems/prolinx2/name", lblProlinx2Name.Text)
	End Sub

	Private Sub cmdProlinx2Address_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx2Address.Click
		Dim input As String = InputBox("Enter New IP Address", "Input", XMLRead("torlebex/systems/prolinx2/ip"))
		If input = "" Then Exit Sub
		lblProlinx2Address.Text = input
		XMLWrite("torlebex/systems/prolinx2/ip", lblProlinx2Address.Text)
		IPWrite("Prolinx2.Tags._System._DeviceID", lblProlinx2Address.Text & ".0")
	End Sub

	Private Sub cmdProlinx3Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx3Name.Click
		Dim input As String = InputBox("Enter New System Code Name", "Input", lblProlinx3Name.Text)
		If input = "" Then Exit Sub
		lblProlinx3Name.Text = input
		Main.frmMap.lblProlinx3Name.Text = input
		XMLWrite("torlebex/systems/prolinx3/name", lblProlinx3Name.Text)
	End Sub

	Private Sub cmdProlinx3Address_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx3Address.Click
		Dim input As String = InputBox("Enter New IP Address", "Input", XMLRead("torlebex/systems/prolinx3/ip"))
		If input = "" Then Exit Sub
		lblProlinx3Address.Text = input
		XMLWrite("torlebex/systems/prolinx3/ip", lblProlinx3Address.Text)
		IPWrite("Prolinx3.Tags._System._DeviceID", lblProlinx3Address.Text & ".0")
	End Sub

	Private Sub cmdProlinx4Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx4Name.Click
		Dim input As String = InputBox("Enter New System Code Name", "Input", lblProlinx4Name.Text)
		If input = "" Then Exit Sub
		lblProlinx4Name.Text = input
		Main.frmMap.lblProlinx4Name.Text = input
		XMLWrite("torlebex/systems/prolinx4/name", lblProlinx4Name.Text)
	End Sub

	Private Sub cmdProlinx4Address_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx4Address.Click
		Dim input As String = InputBox("Enter New IP Address", "Input", XMLRead("torlebex/systems/prolinx4/ip"))
		If input = "" Then Exit Sub
		lblProlinx4Address.Text = input
		XMLWrite("torlebex/systems/prolinx4/ip", lblProlinx4Address.Text)
		IPWrite("Prolinx4.Tags._System._DeviceID", lblProlinx4Address.Text & ".0")
	End Sub

	Private Sub Status_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Prolinx1.DoubleClick, Prolinx2.DoubleClick, Prolinx3.DoubleClick, Prolinx4.DoubleClick

		' The sender is late-bound through its name property. If the sender matches none of the
		' four names, vStat keeps its previous value while the dialog still opens.
		If sender.name = "Prolinx1" Then vStat = "1"
		If sender.name = "Prolinx2" Then vStat = "2"
		If sender.name = "Prolinx3" Then vStat = "3"
		If sender.name = "Prolinx4" Then vStat = "4"

		Dim frmStatus As New Status
		' ShowDialog blocks this handler until the Status form is closed, and the reference is
		' then dropped.
		frmStatus.ShowDialog()
		frmStatus = Nothing
	End Sub

	Private Sub cmdProlinx1Enable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx1Enable.Click
		' The in-memory status entry and the persisted YES/NO flag are set together. This form
		' never reads the "enabled" setting back, so the two can differ only if other code changes
		' one of them.
		vSafeComStatus(1) = "Enabled"
		XMLWrite("torlebex/systems/prolinx1/enabled", "YES")
	End Sub

	Private Sub cmdProlinx1Disable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx1Disable.Click
		' Disabling mirrors enabling, storing "Disabled" and "NO" for the same index.
		vSafeComStatus(1) = "Disabled"
		XMLWrite("torlebex/systems/prolinx1/enabled", "NO")
	End Sub

	Private Sub cmdProlinx2Enable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx2Enable.Click
		vSafeComStatus(2) = "Enabled"
		XMLWrite("torlebex/systems/prolinx2/enabled", "YES")
	End Sub

	Private Sub cmdProlinx2Disable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx2Disable.Click
		vSafeComStatus(2) = "Disabled"
		XMLWrite("torlebex/systems/prolinx2/enabled", "NO")
	End Sub

	Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
		' Closing the form raises Closing, which stops PollTimer.
		Me.Close()
	End Sub

	Private Sub cmdProlinx3Enable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx3Enable.Click
		' Index 3 of vSafeComStatus corresponds to the third system, matching its settings path.
		vSafeComStatus(3) = "Enabled"
		XMLWrite("torlebex/systems/prolinx3/enabled", "YES")
	End Sub

	Private Sub cmdProlinx3Disable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx3Disable.Click
		vSafeComStatus(3) = "Disabled"
		XMLWrite("torlebex/systems/prolinx3/enabled", "NO")
	End Sub

	Private Sub cmdProlinx4Enable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx4Enable.Click
		vSafeComStatus(4) = "Enabled"
		XMLWrite("torlebex/systems/prolinx4/enabled", "YES")
	End Sub

	Private Sub cmdProlinx4Disable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProlinx4Disable.Click
		' Index 4 and the prolinx4 path must stay paired, just as the other enable/disable
		' handlers pair theirs.
		vSafeComStatus(4) = "Disabled"
		XMLWrite("torlebex/systems/prolinx4/enabled", "NO")
	End Sub

End Class
