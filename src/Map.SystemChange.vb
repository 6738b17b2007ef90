' Starts the map form and switches it between four numbered systems, each of which has 16 units.
' Map_Load connects to the driver, picks the first enabled system from the XMLRead keys and passes
' it to SystemChange. SystemChange saves the outgoing system's map and stops the timers. It then
' loads the names, tooltips, image, map file and unit marker positions for the incoming system,
' restarts the timers and sets vSystemId. Prolinx1_Click is the user path into SystemChange for
' system 1. The methods share vProlinxNum, vProlinx, vSafeComStatus and vSystemId, and the log
' messages read vSystemId only after SystemChange has set it.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Imports System.Windows.Forms.ProgressBar
Imports Action

Partial Public Class Map
    Inherits System.Windows.Forms.Form

    Private Sub Map_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to system 1, which holds when no system is marked disabled.
        Dim vProlinxStart As Integer = 1
        Dim vHelpTip As System.Windows.Forms.ToolTip

        ' From here on, any failing step is skipped without notice, for example deleting a LOG.TXT
        ' that does not exist.
        On Error Resume Next

        ' The path ends with a separator, so file names can be appended directly, as with LOG.TXT
        ' and Default.JPG.
        vAppPath = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location) & IO.Path.DirectorySeparatorChar
        ' Each run starts with a new log file.
        Kill(vAppPath & "LOG.TXT")
        Log("Application Started")

        If XMLRead("torlebex/options/demomode") = "YES" Then
            frmStartup.Label3.Visible = True
            vDemoMode = True
        End If

        frmStartup.Label2.Visible = True
        frmStartup.Button1.Visible = False

        frmStartup.Show()
        ' The startup form stays open while the driver connects and until the first system is
        ' loaded.
        Call ConnectToOPCServer()

        If Not vKepwareOk Then
            MsgBox("Critical Driver Error", vbCritical)
            Application.Exit()
        End If

        ' Done before SystemChange, whose restore branch can show the alarm log view.
        Call FormatDataGrid()

        ' Each check overrides the one before, so the start system is the one after the
        ' highest-numbered disabled system, with 4 wrapping to 1. For example, if only system 2 is
        ' disabled the start is 3, and if systems 2 and 3 are disabled it is 4. A start that is
        ' itself disabled moves on to the next system, so with systems 1 and 4 disabled it is 2.
        If XMLRead("torlebex/systems/prolinx1/enabled") = "NO" Then
            vSafeComStatus(1) = "Disabled"
            vProlinxStart = 2
        End If

        If XMLRead("torlebex/systems/prolinx2/enabled") = "NO" Then
            vSafeComStatus(2) = "Disabled"
            vProlinxStart = 3
        End If

        If XMLRead("torlebex/systems/prolinx3/enabled") = "NO" Then
            vSafeComStatus(3) = "Disabled"
            vProlinxStart = 4
        End If

        If XMLRead("torlebex/systems/prolinx4/enabled") = "NO" Then
            vSafeComStatus(4) = "Disabled"
            vProlinxStart = 1
        End If

        For i As Integer = 1 To 3
            ' Three steps are enough to reach any enabled system. If all four are disabled, the
            ' start goes 1, 2, 3, 4 and stays on disabled system 4.
            If vSafeComStatus(vProlinxStart) = "Disabled" Then vProlinxStart = vProlinxStart Mod 4 + 1
        Next

        ' The restoreenabled flag is applied to all four systems at once.
        If XMLRead("torlebex/options/restoreenabled") = "YES" Then
            vInitRestore(1) = True
            vInitRestore(2) = True
            vInitRestore(3) = True
            vInitRestore(4) = True
        End If

        ' vSystemId is only set at the end of SystemChange, so the INIT log below must come after
        ' this call.
        Call SystemChange(vProlinxStart)

        Panel1.Text = "Ready"
        Panel3.Text = "Wait"

        frmStartup.Close()

        ActionEvent.Instance.Log(Action.TypeEnum.SYSTEM_INIT, "SAFECOM: " & FormatSafeComName(vSystemId) & " Active")

        ' With zero delays and a 30000 ms auto-pop, the hint appears at once and stays for 30
        ' seconds. ShowAlways shows it even when the form is not active.
        vHelpTip = New System.Windows.Forms.ToolTip
        vHelpTip.AutoPopDelay = 30000
        vHelpTip.InitialDelay = 0
        vHelpTip.ReshowDelay = 0
        vHelpTip.ShowAlways = True
        vHelpTip.SetToolTip(cmdAck, "Refer to the SAFECOMM manual for availability of commands")

        Me.SetStyle(ControlStyles.DoubleBuffer, True)

    End Sub

    ''' <summary>
    ''' Called at startup and from the system buttons. Its work has a set order: save the outgoing
    ''' map, stop the timers, load the incoming system, then restart the timers.
    ''' </summary>
    Private Sub SystemChange(ByVal ProlinxNum As Integer)

        Dim vBox As Object

        ' Choosing the active system does nothing. There is no save and no timer restart, and
        ' vSystemId is left as it was.
        If ProlinxNum = vProlinxNum Then Exit Sub

        ' The handler at continue_ logs the error and resumes, so no error escapes this method.
        On Error GoTo continue_

        ' The outgoing map is saved under the old vProlinx name, for example Prolinx2.ptm, and
        ' reopened when that system is chosen again. This must run before vProlinx is reassigned.
        AxMap.SaveMapAs(vAppPath & vProlinx & ".ptm")
        Call Log("System Change Start")
        ' UpdateTimer is not stopped here but is started again at the end.
        PollTimer.Stop()
        CycleTimer.Stop()
        DwellTimer.Stop()

        vFirstScan = True

        Dim i As Integer
        Dim vPointX As Integer
        Dim vPointY As Integer

        ' Clears the stored coordinates of the incoming system, indexed by ProlinxNum, for all 16
        ' units, not those of the outgoing one.
        For i = 1 To 16
            vLong2(ProlinxNum, i) = 0
            vLat2(ProlinxNum, i) = 0
        Next

        Call UnFreeze()

        vProlinxNum = ProlinxNum
        vProlinx = "Prolinx" & ProlinxNum

        ' Settings are in seconds, so a polltime of 5 gives a 5000 ms interval.
        PollTimer.Interval = 1000 * CInt(XMLRead("torlebex/options/polltime"))
        CycleTimer.Interval = 1000 * CInt(XMLRead("torlebex/options/cycletime"))

        ' This value is replaced by one of the four blocks below whenever ProlinxNum is 1 to 4.
        SystemName.Text = XMLRead("torlebex/systems/" & LCase(vProlinx) & "/name")

        ' All four labels are refreshed on every change, not just the active one.
        lblProlinx1Name.Text = XMLRead("torlebex/systems/prolinx1/name")
        lblProlinx2Name.Text = XMLRead("torlebex/systems/prolinx2/name")
        lblProlinx3Name.Text = XMLRead("torlebex/systems/prolinx3/name")
        lblProlinx4Name.Text = XMLRead("torlebex/systems/prolinx4/name")

        ' Only the block matching the new vProlinx runs. It labels the 16 unit pictures with the
        ' system name and unit number.
        If vProlinx = "Prolinx1" Then
            SystemName.Text = lblProlinx1Name.Text & " System"
            toolTip1.SetToolTip(Me.pictureBoxToxX01, lblProlinx1Name.Text & vbCr & vbLf & "Unit #1")
            toolTip1.SetToolTip(Me.pictureBoxToxX02, lblProlinx1Name.Text & vbCr & vbLf & "Unit #2")
            toolTip1.SetToolTip(Me.pictureBoxToxX03, lblProlinx1Name.Text & vbCr & vbLf & "Unit #3")
            toolTip1.SetToolTip(Me.pictureBoxToxX04, lblProlinx1Name.Text & vbCr & vbLf & "Unit #4")
            toolTip1.SetToolTip(Me.pictureBoxToxX05, lblProlinx1Name.Text & vbCr & vbLf & "Unit #5")
            toolTip1.SetToolTip(Me.pictureBoxToxX06, lblProlinx1Name.Text & vbCr & vbLf & "Unit #6")
            toolTip1.SetToolTip(Me.pictureBoxToxX07, lblProlinx1Name.Text & vbCr & vbLf & "Unit #7")
            toolTip1.SetToolTip(Me.pictureBoxToxX08, lblProlinx1Name.Text & vbCr & vbLf & "Unit #8")
            toolTip1.SetToolTip(Me.pictureBoxToxX09, lblProlinx1Name.Text & vbCr & vbLf & "Unit #9")
            toolTip1.SetToolTip(Me.pictureBoxToxX10, lblProlinx1Name.Text & vbCr & vbLf & "Unit #10")
            toolTip1.SetToolTip(Me.pictureBoxToxX11, lblProlinx1Name.Text & vbCr & vbLf & "Unit #11")
            toolTip1.SetToolTip(Me.pictureBoxToxX12, lblProlinx1Name.Text & vbCr & vbLf & "Unit #12")
            toolTip1.SetToolTip(Me.pictureBoxToxX13, lblProlinx1Name.Text & vbCr & vbLf & "Unit #13")
            toolTip1.SetToolTip(Me.pictureBoxToxX14, lblProlinx1Name.Text & vbCr & vbLf & "Unit #14")
            toolTip1.SetToolTip(Me.pictureBoxToxX15, lblProlinx1Name.Text & vbCr & vbLf & "Unit #15")
            toolTip1.SetToolTip(Me.pictureBoxToxX16, lblProlinx1Name.Text & vbCr & vbLf & "Unit #16")

        End If

        If vProlinx = "Prolinx2" Then
            SystemName.Text = lblProlinx2Name.Text & " System"
            toolTip1.SetToolTip(Me.pictureBoxToxX01, lblProlinx2Name.Text & vbCr & vbLf & "Unit #1")
            toolTip1.SetToolTip(Me.pictureBoxToxX02, lblProlinx2Name.Text & vbCr & vbLf & "Unit #2")
            toolTip1.SetToolTip(Me.pictureBoxToxX03, lblProlinx2Name.Text & vbCr & vbLf & "Unit #3")
            toolTip1.SetToolTip(Me.pictureBoxToxX04, lblProlinx2Name.Text & vbCr & vbLf & "Unit #4")
            toolTip1.SetToolTip(Me.pictureBoxToxX05, lblProlinx2Name.Text & vbCr & vbLf & "Unit #5")
            toolTip1.SetToolTip(Me.pictureBoxToxX06, lblProlinx2Name.Text & vbCr & vbLf & "Unit #6")
            toolTip1.SetToolTip(Me.pictureBoxToxX07, lblProlinx2Name.Text & vbCr & vbLf & "Unit #7")
            toolTip1.SetToolTip(Me.pictureBoxToxX08, lblProlinx2Name.Text & vbCr & vbLf & "Unit #8")
            toolTip1.SetToolTip(Me.pictureBoxToxX09, lblProlinx2Name.Text & vbCr & vbLf & "Unit #9")
            toolTip1.SetToolTip(Me.pictureBoxToxX10, lblProlinx2Name.Text & vbCr & vbLf & "Unit #10")
            toolTip1.SetToolTip(Me.pictureBoxToxX11, lblProlinx2Name.Text & vbCr & vbLf & "Unit #11")
            toolTip1.SetToolTip(Me.pictureBoxToxX12, lblProlinx2Name.Text & vbCr & vbLf & "Unit #12")
            toolTip1.SetToolTip(Me.pictureBoxToxX13, lblProlinx2Name.Text & vbCr & vbLf & "Unit #13")
            toolTip1.SetToolTip(Me.pictureBoxToxX14, lblProlinx2Name.Text & vbCr & vbLf & "Unit #14")
            toolTip1.SetToolTip(Me.pictureBoxToxX15, lblProlinx2Name.Text & vbCr & vbLf & "Unit #15")
            toolTip1.SetToolTip(Me.pictureBoxToxX16, lblProlinx2Name.Text & vbCr & vbLf & "Unit #16")

        End If

        If vProlinx = "Prolinx3" Then
            SystemName.Text = lblProlinx3Name.Text & " System"
            toolTip1.SetToolTip(Me.pictureBoxToxX01, lblProlinx3Name.Text & vbCr & vbLf & "Unit #1")
            toolTip1.SetToolTip(Me.pictureBoxToxX02, lblProlinx3Name.Text & vbCr & vbLf & "Unit #2")
            toolTip1.SetToolTip(Me.pictureBoxToxX03, lblProlinx3Name.Text & vbCr & vbLf & "Unit #3")
            toolTip1.SetToolTip(Me.pictureBoxToxX04, lblProlinx3Name.Text & vbCr & vbLf & "Unit #4")
            toolTip1.SetToolTip(Me.pictureBoxToxX05, lblProlinx3Name.Text & vbCr & vbLf & "Unit #5")
            toolTip1.SetToolTip(Me.pictureBoxToxX06, lblProlinx3Name.Text & vbCr & vbLf & "Unit #6")
            toolTip1.SetToolTip(Me.pictureBoxToxX07, lblProlinx3Name.Text & vbCr & vbLf & "Unit #7")
            toolTip1.SetToolTip(Me.pictureBoxToxX08, lblProlinx3Name.Text & vbCr & vbLf & "Unit #8")
            toolTip1.SetToolTip(Me.pictureBoxToxX09, lblProlinx3Name.Text & vbCr & vbLf & "Unit #9")
            toolTip1.SetToolTip(Me.pictureBoxToxX10, lblProlinx3Name.Text & vbCr & vbLf & "Unit #10")
            toolTip1.SetToolTip(Me.pictureBoxToxX11, lblProlinx3Name.Text & vbCr & vbLf & "Unit #11")
            toolTip1.SetToolTip(Me.pictureBoxToxX12, lblProlinx3Name.Text & vbCr & vbLf & "Unit #12")
            toolTip1.SetToolTip(Me.pictureBoxToxX13, lblProlinx3Name.Text & vbCr & vbLf & "Unit #13")
            toolTip1.SetToolTip(Me.pictureBoxToxX14, lblProlinx3Name.Text & vbCr & vbLf & "Unit #14")
            toolTip1.SetToolTip(Me.pictureBoxToxX15, lblProlinx3Name.Text & vbCr & vbLf & "Unit #15")
            toolTip1.SetToolTip(Me.pictureBoxToxX16, lblProlinx3Name.Text & vbCr & vbLf & "Unit #16")

        End If

        If vProlinx = "Prolinx4" Then
            SystemName.Text = lblProlinx4Name.Text & " System"
            toolTip1.SetToolTip(Me.pictureBoxToxX01, lblProlinx4Name.Text & vbCr & vbLf & "Unit #1")
            toolTip1.SetToolTip(Me.pictureBoxToxX02, lblProlinx4Name.Text & vbCr & vbLf & "Unit #2")
            toolTip1.SetToolTip(Me.pictureBoxToxX03, lblProlinx4Name.Text & vbCr & vbLf & "Unit #3")
            toolTip1.SetToolTip(Me.pictureBoxToxX04, lblProlinx4Name.Text & vbCr & vbLf & "Unit #4")
            toolTip1.SetToolTip(Me.pictureBoxToxX05, lblProlinx4Name.Text & vbCr & vbLf & "Unit #5")
            toolTip1.SetToolTip(Me.pictureBoxToxX06, lblProlinx4Name.Text & vbCr & vbLf & "Unit #6")
            toolTip1.SetToolTip(Me.pictureBoxToxX07, lblProlinx4Name.Text & vbCr & vbLf & "Unit #7")
            toolTip1.SetToolTip(Me.pictureBoxToxX08, lblProlinx4Name.Text & vbCr & vbLf & "Unit #8")
            toolTip1.SetToolTip(Me.pictureBoxToxX09, lblProlinx4Name.Text & vbCr & vbLf & "Unit #9")
            toolTip1.SetToolTip(Me.pictureBoxToxX10, lblProlinx4Name.Text & vbCr & vbLf & "Unit #10")
            toolTip1.SetToolTip(Me.pictureBoxToxX11, lblProlinx4Name.Text & vbCr & vbLf & "Unit #11")
            toolTip1.SetToolTip(Me.pictureBoxToxX12, lblProlinx4Name.Text & vbCr & vbLf & "Unit #12")
            toolTip1.SetToolTip(Me.pictureBoxToxX13, lblProlinx4Name.Text & vbCr & vbLf & "Unit #13")
            toolTip1.SetToolTip(Me.pictureBoxToxX14, lblProlinx4Name.Text & vbCr & vbLf & "Unit #14")
            toolTip1.SetToolTip(Me.pictureBoxToxX15, lblProlinx4Name.Text & vbCr & vbLf & "Unit #15")
            toolTip1.SetToolTip(Me.pictureBoxToxX16, lblProlinx4Name.Text & vbCr & vbLf & "Unit #16")

        End If

        Dim vLastView As String
        Dim vLastImage As String
        ' The picture shown so far is let go once the new one is in place.
        Dim vOldImage As System.Drawing.Image = frmMap.ImageBox.Image

        ' This key is restore, which is separate from restoreenabled. On NO the default image and
        ' map are loaded and the unit boxes keep their current positions.
        If XMLRead("torlebex/options/restore") = "NO" Then
            frmMap.ImageBox.Image = System.Drawing.Image.FromFile(vAppPath & "Default.JPG")
            vView = 1
            AxMap.OpenMap(vAppPath & "Default.ptm")
        Else
            ' Uppercased so that "map" or "image" in the settings still match below.
            vLastView = UCase(XMLRead("torlebex/systems/" & LCase(vProlinx) & "/last"))
            vLastImage = XMLRead("torlebex/systems/" & LCase(vProlinx) & "/lastimage")

            ' When Dir finds no file at the saved image path, the default image is used instead.
            If Dir(vLastImage) = "" Then frmMap.ImageBox.Image = System.Drawing.Image.FromFile(vAppPath & "Default.JPG")
            If Dir(vLastImage) <> "" Then frmMap.ImageBox.Image = System.Drawing.Image.FromFile(vLastImage)

            AxMap.SaveMap()
            AxMap.OpenMap(vAppPath & vProlinx & ".ptm")

            ' A system last left in the log view returns to it. Otherwise MAP or IMAGE selects the
            ' view, and any other value leaves the view as it is.
            If vActiveView(vProlinxNum) = "Log" Then
                mnuMap.Checked = False
                mnuLayout.Checked = False
                mnuAlarmLog.Checked = True
                grpLocations.Visible = False
                grpAlarmLog.Visible = True
            Else
                If vLastView = "MAP" Then ShowMap()
                If vLastView = "IMAGE" Then ShowImage()
            End If

            For i = 1 To 16
                ' vBox is declared As Object, so Visible and Location are resolved at run time for
                ' whichever Box is picked.
                If i = 1 Then vBox = frmMap.Box1
                If i = 2 Then vBox = frmMap.Box2
                If i = 3 Then vBox = frmMap.Box3
                If i = 4 Then vBox = frmMap.Box4
                If i = 5 Then vBox = frmMap.Box5
                If i = 6 Then vBox = frmMap.Box6
                If i = 7 Then vBox = frmMap.Box7
                If i = 8 Then vBox = frmMap.Box8
                If i = 9 Then vBox = frmMap.Box9
                If i = 10 Then vBox = frmMap.Box10
                If i = 11 Then vBox = frmMap.Box11
                If i = 12 Then vBox = frmMap.Box12
                If i = 13 Then vBox = frmMap.Box13
                If i = 14 Then vBox = frmMap.Box14
                If i = 15 Then vBox = frmMap.Box15
                If i = 16 Then vBox = frmMap.Box16

                ' Position keys are zero-padded, so unit 7 reads toxx_07/xpos. An empty xpos hides
                ' that unit's marker in its tray slot, the slot Box_MouseUp and cmdClear use. When
                ' xpos is set, ypos must be numeric too.
                Select Case XMLRead("torlebex/systems/" & LCase(vProlinx) & "/toxx_" & Format(i, "00") & "/xpos")
                    Case ""
                        vBox.Visible = False
                        ' Hidden markers are laid out in two rows of eight below ImageBox, 16 px
                        ' apart. Unit 1 goes to x 232. Unit 8 goes to x 232+16*7=344. Unit 9
                        ' starts the second row at x 232, 16 px lower.
                        vBox.Location = New Point(232 + 16 * ((i - 1) Mod 8), ImageBox.Size.Height + ImageBox.Location.Y + 8 + 16 * ((i - 1) \ 8))
                    Case Else
                        vPointX = CInt(XMLRead("torlebex/systems/" & LCase(vProlinx) & "/toxx_" & Format(i, "00") & "/xpos"))
                        vPointY = CInt(XMLRead("torlebex/systems/" & LCase(vProlinx) & "/toxx_" & Format(i, "00") & "/ypos"))
                        Dim vPoint As New System.Drawing.Point(vPointX, vPointY)
                        vBox.Visible = True
                        vBox.Location = vPoint
                End Select
            Next
        End If
        ' If loading the new image failed, ImageBox still holds the old one, so it is kept rather
        ' than disposed.
        If vOldImage IsNot Nothing AndAlso vOldImage IsNot frmMap.ImageBox.Image Then vOldImage.Dispose()

        ' The unit counter is reset before Cycle runs for the new system.
        vToxXNum = 0

        Call Cycle()

        ' The timers only restart after the new system is fully loaded, so none fire against the
        ' previous system's state.
        UpdateTimer.Start()
        DwellTimer.Start()
        CycleTimer.Start()

        Call Log("System Change Stop")

' A normal run also reaches this label, with Err.Number at 0, so the system id below is set on
' every change.
continue_:

        ' An error, such as one raised by the map control, a non-numeric poll time or unit position
        ' or a missing image file, is written to LOG.TXT and the change resumes at the statement
        ' after the failing one, so the rest of the change still takes place and the timers restart.
        If Err.Number <> 0 Then
            Call Log("System Change Error: " & Err.Description)
            Resume Next
        End If

        ' Maps systems 1 to 4 to the unit ids used by FormatSafeComName in the log messages. Any
        ' other number gives UNKNOWN.
        If vProlinxNum = 1 Then
            vSystemId = EventLog.DeviceId.SafeComUnitId.ALPHA
        ElseIf vProlinxNum = 2 Then
            vSystemId = EventLog.DeviceId.SafeComUnitId.BRAVO
        ElseIf vProlinxNum = 3 Then
            vSystemId = EventLog.DeviceId.SafeComUnitId.CHARLE
        ElseIf vProlinxNum = 4 Then
            vSystemId = EventLog.DeviceId.SafeComUnitId.DELTA
        Else
            vSystemId = EventLog.DeviceId.SafeComUnitId.UNKNOWN
        End If

    End Sub

    ''' <summary>
    ''' Handles clicks on the system 1 button.
    ''' </summary>
    Private Sub Prolinx1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prolinx1.Click

        ' A disabled system cannot be chosen.
        If vSafeComStatus(1) = "Disabled" Then Exit Sub

        Call SystemChange(1)

        ' These repeat the tooltips SystemChange sets for system 1, so they are applied even when
        ' system 1 was already active and SystemChange returned early.
        toolTip1.SetToolTip(Me.pictureBoxToxX01, lblProlinx1Name.Text & vbCr & vbLf & "Unit #1")
        toolTip1.SetToolTip(Me.pictureBoxToxX02, lblProlinx1Name.Text & vbCr & vbLf & "Unit #2")
        toolTip1.SetToolTip(Me.pictureBoxToxX03, lblProlinx1Name.Text & vbCr & vbLf & "Unit #3")
        toolTip1.SetToolTip(Me.pictureBoxToxX04, lblProlinx1Name.Text & vbCr & vbLf & "Unit #4")
        toolTip1.SetToolTip(Me.pictureBoxToxX05, lblProlinx1Name.Text & vbCr & vbLf & "Unit #5")
        toolTip1.SetToolTip(Me.pictureBoxToxX06, lblProlinx1Name.Text & vbCr & vbLf & "Unit #6")
        toolTip1.SetToolTip(Me.pictureBoxToxX07, lblProlinx1Name.Text & vbCr & vbLf & "Unit #7")
        toolTip1.SetToolTip(Me.pictureBoxToxX08, lblProlinx1Name.Text & vbCr & vbLf & "Unit #8")
        toolTip1.SetToolTip(Me.pictureBoxToxX09, lblProlinx1Name.Text & vbCr & vbLf & "Unit #9")
        toolTip1.SetToolTip(Me.pictureBoxToxX10, lblProlinx1Name.Text & vbCr & vbLf & "Unit #10")
        toolTip1.SetToolTip(Me.pictureBoxToxX11, lblProlinx1Name.Text & vbCr & vbLf & "Unit #11")
        toolTip1.SetToolTip(Me.pictureBoxToxX12, lblProlinx1Name.Text & vbCr & vbLf & "Unit #12")
        toolTip1.SetToolTip(Me.pictureBoxToxX13, lblProlinx1Name.Text & vbCr & vbLf & "Unit #13")
        toolTip1.SetToolTip(Me.pictureBoxToxX14, lblProlinx1Name.Text & vbCr & vbLf & "Unit #14")
        toolTip1.SetToolTip(Me.pictureBoxToxX15, lblProlinx1Name.Text & vbCr & vbLf & "Unit #15")
        toolTip1.SetToolTip(Me.pictureBoxToxX16, lblProlinx1Name.Text & vbCr & vbLf & "Unit #16")

        ' Logged as a user command. It names vSystemId as left by SystemChange, which is unchanged
        ' if system 1 was already active.
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "SAFECOM: " & FormatSafeComName(vSystemId) & " Activated")

    End Sub

End Class
