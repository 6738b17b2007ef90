' Drives a monitoring form's display from three timers. The dwell timer counts startup ticks, then
' on each tick refreshes status for sixteen detectors and the overview. The cycle timer steps
' through the detectors, skipping Disabled ones and freezing on an alarm. The poll timer refreshes
' details. Cycle reads vStartup, which only the dwell handler sets, so cycling waits until ten
' dwell ticks have passed.
#Region " Imports "

Imports Torlebex.Rules
Imports Torlebex.Configurations

#End Region

Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region " Event Handlers "

    ''' <summary>
    ''' Does nothing while SafeCom 2 is Disabled; otherwise calls SystemChange(2), labels each
    ''' unit's tooltip with the system name and unit number, and logs the activation.
    ''' </summary>
    Private Sub Prolinx2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Prolinx2.Click

        ' ** SAFECOM DISABLED **
        If vSafeComStatus(2) = "Disabled" Then Exit Sub
        ' *********************

        SystemChange(2)

        ' set ToolTips
        toolTip1.SetToolTip(pictureBoxToxX01, lblProlinx2Name.Text & vbCr & vbLf & "Unit #1")
        toolTip1.SetToolTip(pictureBoxToxX02, lblProlinx2Name.Text & vbCr & vbLf & "Unit #2")
        toolTip1.SetToolTip(pictureBoxToxX03, lblProlinx2Name.Text & vbCr & vbLf & "Unit #3")
        toolTip1.SetToolTip(pictureBoxToxX04, lblProlinx2Name.Text & vbCr & vbLf & "Unit #4")
        toolTip1.SetToolTip(pictureBoxToxX05, lblProlinx2Name.Text & vbCr & vbLf & "Unit #5")
        toolTip1.SetToolTip(pictureBoxToxX06, lblProlinx2Name.Text & vbCr & vbLf & "Unit #6")
        toolTip1.SetToolTip(pictureBoxToxX07, lblProlinx2Name.Text & vbCr & vbLf & "Unit #7")
        toolTip1.SetToolTip(pictureBoxToxX08, lblProlinx2Name.Text & vbCr & vbLf & "Unit #8")
        toolTip1.SetToolTip(pictureBoxToxX09, lblProlinx2Name.Text & vbCr & vbLf & "Unit #9")
        toolTip1.SetToolTip(pictureBoxToxX10, lblProlinx2Name.Text & vbCr & vbLf & "Unit #10")
        toolTip1.SetToolTip(pictureBoxToxX11, lblProlinx2Name.Text & vbCr & vbLf & "Unit #11")
        toolTip1.SetToolTip(pictureBoxToxX12, lblProlinx2Name.Text & vbCr & vbLf & "Unit #12")
        toolTip1.SetToolTip(pictureBoxToxX13, lblProlinx2Name.Text & vbCr & vbLf & "Unit #13")
        toolTip1.SetToolTip(pictureBoxToxX14, lblProlinx2Name.Text & vbCr & vbLf & "Unit #14")
        toolTip1.SetToolTip(pictureBoxToxX15, lblProlinx2Name.Text & vbCr & vbLf & "Unit #15")
        toolTip1.SetToolTip(pictureBoxToxX16, lblProlinx2Name.Text & vbCr & vbLf & "Unit #16")

        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "SAFECOM: " & FormatSafeComName(vSystemId) & " Activated")
    End Sub

    Private Sub CycleTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CycleTimer.Tick
        Cycle()
    End Sub

    Private Sub DwellTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DwellTimer.Tick
        ' vTick stops at 11, so the test for 10 is true on only one tick, which sets vStartup
        ' once.
        If vTick < 11 Then
            vTick += 1
        End If

        If vTick = 10 Then
            vStartup = True
            Panel3.Text = ""
        End If

        Dwell()

    End Sub

    Private Sub PollTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
        UpdateDetails()
    End Sub

#End Region

#Region " Routines "

    ' CYCLE
    Private Sub Cycle()
        Dim vCounter As Integer = 0

        ' Before startup completes, cycling does nothing.
        If Not vStartup Then Exit Sub

        Panel4.Text = ""
        Panel5.Text = ""

        ' Advances with wrap-around, so 16 becomes 17 and then 1 (ToxX_01), repeating until a unit
        ' that isn't Disabled is found.
        Do
            vToxXNum += 1
            vCounter += 1

            ' A seventeenth step means all sixteen units were Disabled, so the display freezes on
            ' ToxX_01.
            If vCounter > 16 Then
                vToxXFrozen = "ToxX_01"
                Freeze()
                Exit Sub
            End If

            If vToxXNum > 16 Then vToxXNum = 1
            vToxX = "ToxX_" & Format$(vToxXNum, "00")
        Loop Until vToxXStatus(vProlinxNum, vToxXNum) <> "Disabled"

        Panel4.Text = CStr(vToxXNum)

        ' An alarming unit becomes the frozen unit.
        If vToxXStatus(vProlinxNum, vToxXNum) = "Alarm" Then
            vToxXFrozen = vToxX
            Freeze()
        End If

        ' Unless frozen, details follow the unit just reached.
        If Not vFrozen Then
            vToxXFrozen = vToxX
            UpdateDetails()
        End If

    End Sub


    ' DWELL
    Private Sub Dwell()
        Dim vReads As Integer = 0
        Dim vNow As DateTime = Now

        ' *** update Prolinx Poll status ***

        If vSafeComStatus(CInt(Microsoft.VisualBasic.Right(vProlinx, 1))) = "Disabled" Then
            Panel5.Text = ""
        Else
            Panel5.Text = "Poll"
        End If

        '---------------------------------------------------------------------------------

        For vReads = 1 To 16
            Dim vDetector As String = "ToxX_" & Format$(vReads, "00")
            UpdateStatus(vDetector)
        Next

        ' The Poll indicator is cleared once all sixteen reads finish, and the scan time is shown.
        Panel5.Text = ""
        Panel7.Text = Format$(Now, "M/d/yy h:mm tt")

        UpdateOverview()

        ' Cleared after the first complete dwell pass.
        vFirstScan = False

    End Sub


#End Region

End Class
