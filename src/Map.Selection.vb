' Handles the map form's selection gestures: dropping a draggable box onto the image, and picking
' an instrument picture so the display freezes on it. Box_MouseUp ends any drag, checks whether
' the box landed inside ImageBox, and either stores its position through XML.XMLWrite or sends it
' back to a fixed slot below the image and clears the stored position. Tox_Click writes the chosen
' name into vToxXFrozen and then calls Freeze, which reads that value, swaps CycleTimer for
' PollTimer and shows the command buttons. UnFreeze reverses the timers, hides the buttons and
' resumes Cycle, so vFrozen tells which of the two modes is active.
#Region "Imports"


#End Region

Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region "Collision Detection"

    ''' <summary>
    ''' Shared MouseUp handler for all sixteen boxes; the sender's Name selects both the control and
    ''' the XML node key used for its stored position.
    ''' </summary>
    Private Sub Box_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
                                                                                                         Box1.MouseUp, _
                                                                                                         Box2.MouseUp, _
                                                                                                         Box3.MouseUp, _
                                                                                                         Box4.MouseUp, _
                                                                                                         Box5.MouseUp, _
                                                                                                         Box6.MouseUp, _
                                                                                                         Box7.MouseUp, _
                                                                                                         Box8.MouseUp, _
                                                                                                         Box9.MouseUp, _
                                                                                                         Box10.MouseUp, _
                                                                                                         Box11.MouseUp, _
                                                                                                         Box12.MouseUp, _
                                                                                                         Box13.MouseUp, _
                                                                                                         Box14.MouseUp, _
                                                                                                         Box15.MouseUp, _
                                                                                                         Box16.MouseUp

        Dim vBox As Object
        Dim vText As String

        ' Each box maps to one key, for example "Box7" gives Box7 and "toxx_07", and the rest of
        ' the method works only with vBox and vText.
        Select Case sender.name

            Case "Box1"
                vBox = Box1
                vText = "toxx_01"
            Case "Box2"
                vBox = Box2
                vText = "toxx_02"
            Case "Box3"
                vBox = Box3
                vText = "toxx_03"
            Case "Box4"
                vBox = Box4
                vText = "toxx_04"
            Case "Box5"
                vBox = Box5
                vText = "toxx_05"
            Case "Box6"
                vBox = Box6
                vText = "toxx_06"
            Case "Box7"
                vBox = Box7
                vText = "toxx_07"
            Case "Box8"
                vBox = Box8
                vText = "toxx_08"
            Case "Box9"
                vBox = Box9
                vText = "toxx_09"
            Case "Box10"
                vBox = Box10
                vText = "toxx_10"
            Case "Box11"
                vBox = Box11
                vText = "toxx_11"
            Case "Box12"
                vBox = Box12
                vText = "toxx_12"
            Case "Box13"
                vBox = Box13
                vText = "toxx_13"
            Case "Box14"
                vBox = Box14
                vText = "toxx_14"
            Case "Box15"
                vBox = Box15
                vText = "toxx_15"
            Case "Box16"
                vBox = Box16
                vText = "toxx_16"

        End Select

        ' Ends the drag begun elsewhere: Cursor.Clip is set to an empty rectangle, which lifts the
        ' cursor confinement, and Invalidate makes the box repaint in its released state.
        If vDrag = True Then
            vDrag = False
            Cursor.Clip = New Rectangle()
            vBox.Invalidate()
        End If

        Dim vLocation As Point

        ' Sets the Locations of the Boxes

        If vBox Is Box1 Then vLocation = New Point(232, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        ' Each box's home slot sits on a two-row grid of 16-pixel steps below ImageBox; Box2 is
        ' one step right of Box1, e.g. x = 248 and y = image bottom + 8.
        If vBox Is Box2 Then vLocation = New Point(248, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        If vBox Is Box3 Then vLocation = New Point(264, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        If vBox Is Box4 Then vLocation = New Point(280, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        If vBox Is Box5 Then vLocation = New Point(296, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        If vBox Is Box6 Then vLocation = New Point(312, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        If vBox Is Box7 Then vLocation = New Point(328, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        If vBox Is Box8 Then vLocation = New Point(344, ImageBox.Size.Height + ImageBox.Location.Y + 8)
        ' Boxes 9 to 16 form the second row, 16 pixels lower; for example Box10 returns to (248,
        ' image bottom + 24).
        If vBox Is Box9 Then vLocation = New Point(232, ImageBox.Size.Height + ImageBox.Location.Y + 24)
        If vBox Is Box10 Then vLocation = New Point(248, ImageBox.Size.Height + ImageBox.Location.Y + 24)
        If vBox Is Box11 Then vLocation = New Point(264, ImageBox.Size.Height + ImageBox.Location.Y + 24)
        If vBox Is Box12 Then vLocation = New Point(280, ImageBox.Size.Height + ImageBox.Location.Y + 24)
        If vBox Is Box13 Then vLocation = New Point(296, ImageBox.Size.Height + ImageBox.Location.Y + 24)
        If vBox Is Box14 Then vLocation = New Point(312, ImageBox.Size.Height + ImageBox.Location.Y + 24)
        If vBox Is Box15 Then vLocation = New Point(328, ImageBox.Size.Height + ImageBox.Location.Y + 24)
        If vBox Is Box16 Then vLocation = New Point(344, ImageBox.Size.Height + ImageBox.Location.Y + 24)

        ' The box counts as placed only if its top-left corner leaves room for the whole box
        ' inside ImageBox; for an image at (10,20) sized 400x300 and a 16x16 box, x must be 10 to
        ' 393 and y 20 to 283.
        If Not (vBox.Location.x >= ImageBox.Location.X And vBox.Location.Y < ImageBox.Location.Y + ImageBox.Size.Height - vBox.Size.Height And vBox.Location.x < ImageBox.Location.X + ImageBox.Size.Width - vBox.Size.Width And vBox.Location.Y >= ImageBox.Location.Y) Then
            ' A box dropped outside goes back to its home slot and is hidden, so it no longer
            ' shows on the map.
            vBox.Location = vLocation
            vBox.Visible = False
            ' Empty strings replace the saved coordinates under torlebex/systems/<lower-case
            ' vProlinx>/<key>, so no position remains stored for a box that was removed.
            XML.XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & vText & "/xpos", "")
            XML.XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & vText & "/ypos", "")
        Else
            ' A box dropped inside keeps its form coordinates, and these are written as its xpos
            ' and ypos.
            XML.XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & vText & "/xpos", vBox.Location.x)
            XML.XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/" & vText & "/ypos", vBox.Location.y)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Click handler shared by the sixteen instrument pictures; it picks the instrument to freeze
    ''' on and logs the selection.
    ''' </summary>
    Private Sub Tox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        pictureBoxToxX01.Click, _
        pictureBoxToxX02.Click, _
        pictureBoxToxX03.Click, _
        pictureBoxToxX04.Click, _
        pictureBoxToxX05.Click, _
        pictureBoxToxX06.Click, _
        pictureBoxToxX07.Click, _
        pictureBoxToxX08.Click, _
        pictureBoxToxX09.Click, _
        pictureBoxToxX10.Click, _
        pictureBoxToxX11.Click, _
        pictureBoxToxX12.Click, _
        pictureBoxToxX13.Click, _
        pictureBoxToxX14.Click, _
        pictureBoxToxX15.Click, _
        pictureBoxToxX16.Click

        ' The sender is compared with both the picture and its number label; the result is a name
        ' whose last two characters give the instrument number that Freeze reads.
        If sender.name = pictureBoxToxX01.Name Or sender.name = labelToxXNumber01.Name Then vToxXFrozen = "ToxX_01"
        If sender.name = pictureBoxToxX02.Name Or sender.name = labelToxXNumber02.Name Then vToxXFrozen = "ToxX_02"
        If sender.name = pictureBoxToxX03.Name Or sender.name = labelToxXNumber03.Name Then vToxXFrozen = "ToxX_03"
        If sender.name = pictureBoxToxX04.Name Or sender.name = labelToxXNumber04.Name Then vToxXFrozen = "ToxX_04"
        If sender.name = pictureBoxToxX05.Name Or sender.name = labelToxXNumber05.Name Then vToxXFrozen = "ToxX_05"
        If sender.name = pictureBoxToxX06.Name Or sender.name = labelToxXNumber06.Name Then vToxXFrozen = "ToxX_06"
        If sender.name = pictureBoxToxX07.Name Or sender.name = labelToxXNumber07.Name Then vToxXFrozen = "ToxX_07"
        If sender.name = pictureBoxToxX08.Name Or sender.name = labelToxXNumber08.Name Then vToxXFrozen = "ToxX_08"
        If sender.name = pictureBoxToxX09.Name Or sender.name = labelToxXNumber09.Name Then vToxXFrozen = "ToxX_09"
        If sender.name = pictureBoxToxX10.Name Or sender.name = labelToxXNumber10.Name Then vToxXFrozen = "ToxX_10"
        If sender.name = pictureBoxToxX11.Name Or sender.name = labelToxXNumber11.Name Then vToxXFrozen = "ToxX_11"
        If sender.name = pictureBoxToxX12.Name Or sender.name = labelToxXNumber12.Name Then vToxXFrozen = "ToxX_12"
        If sender.name = pictureBoxToxX13.Name Or sender.name = labelToxXNumber13.Name Then vToxXFrozen = "ToxX_13"
        If sender.name = pictureBoxToxX14.Name Or sender.name = labelToxXNumber14.Name Then vToxXFrozen = "ToxX_14"
        If sender.name = pictureBoxToxX15.Name Or sender.name = labelToxXNumber15.Name Then vToxXFrozen = "ToxX_15"
        If sender.name = pictureBoxToxX16.Name Or sender.name = labelToxXNumber16.Name Then vToxXFrozen = "ToxX_16"

        ' Freeze must run before the log line, because it sets vToxXNum from vToxXFrozen; if
        ' Freeze returns early, the log shows the previous vToxXNum.
        Freeze()

        ' The entry pads the number to two characters and looks up the instrument type by
        ' vProlinxNum and vToxXNum.
        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, String.Format("SAFECOM: {0} Instrument: {1} - {2} Selected", FormatSafeComName(vSystemId), vToxXNum.ToString.PadLeft(2), Utils.InstrumentTypeDescription(vInstrumentType(vProlinxNum, vToxXNum))))

    End Sub

    ''' <summary>
    ''' Switches the display to a single instrument: it stops the automatic cycling, starts polling
    ''' and shows the buttons that fit the instrument's status.
    ''' </summary>
    Private Sub Freeze()

        ' Does nothing until vStartup is True, so clicks that arrive before then change only
        ' vToxXFrozen.
        If vStartup = False Then Exit Sub

        Dim vStatus As String

        vFrozen = True
        vFrozenCounter = 0
        ' Takes the two-digit suffix, e.g. "ToxX_07" gives "07", which UpdateDetails and the log
        ' then use.
        vToxXNum = Strings.Right(vToxXFrozen, 2)

        UpdateDetails()

        ' PollTimer and CycleTimer are never left running together here; UnFreeze swaps them back.
        PollTimer.Start()
        CycleTimer.Stop()

        ' Buttons
        Panel4.Text = "Freeze"          ' Title

        cmdEnable.Visible = True
        cmdDisable.Visible = True

        cmdCycle.Visible = True

        ' Enable, Disable and Cycle are shown in every case, but the other five commands appear
        ' only when the status is anything other than exactly "Disabled".
        vStatus = vToxXStatus(vProlinxNum, Strings.Right(vToxXFrozen, 2))
        If vStatus = "Disabled" Then
            cmdAck.Visible = False
            cmdFaults.Visible = False
            cmdDetails.Visible = False
            cmdLocate.Visible = False
            cmdSendMsg.Visible = False
        Else
            cmdAck.Visible = True
            cmdFaults.Visible = True
            cmdDetails.Visible = True
            cmdLocate.Visible = True
            cmdSendMsg.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Undoes Freeze: it clears vFrozen, restarts cycling, hides all eight command buttons and
    ''' moves on at once with Cycle.
    ''' </summary>
    Private Sub UnFreeze()

        vFrozen = False
        PollTimer.Stop()
        CycleTimer.Start()

        cmdAck.Visible = False
        cmdCycle.Visible = False
        cmdDetails.Visible = False
        cmdDisable.Visible = False
        cmdEnable.Visible = False
        cmdLocate.Visible = False
        cmdSendMsg.Visible = False
        cmdFaults.Visible = False

        Cycle()

    End Sub

End Class
