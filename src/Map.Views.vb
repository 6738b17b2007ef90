' Handles the map form's view switching, zoom buttons and the sixteen draggable marker boxes, Box1
' to Box16. ShowMap and ShowImage swap which controls and buttons are visible, record the mode in
' vView and persist it under the system's "last" XML key. The zoom buttons change the MapPoint map
' and then save it to a .ptm file named after vProlinx in vAppPath. The clear button returns every
' marker to a two-row tray below ImageBox and blanks its stored position. MouseDown starts a drag
' by recording the grab offset and clipping the cursor, and MouseMove moves the box while vDrag is
' set.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports MapPoint

Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Resets all sixteen markers on frmMap: each one is hidden, moved to a fixed tray slot, and
    ''' has its saved xpos and ypos written as empty strings. One user-command entry is then logged
    ''' for the whole reset.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        Dim vPanBox As Object
        Dim vLocation As Point

        'Icons Row 1 *************************************************************
        For x As Integer = 1 To 16

            ' Slots form two rows of eight, 16 pixels apart from X 232 to X 344. Row one sits 8
            ' pixels below ImageBox's bottom edge and row two sits 24 pixels below it. For
            ' example, x = 10 gives X 248 on row two.
            If x = 1 Then
                vPanBox = frmMap.Box1
                vLocation = New Point(232, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 2 Then
                vPanBox = frmMap.Box2
                vLocation = New Point(248, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 3 Then
                vPanBox = frmMap.Box3
                vLocation = New Point(264, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 4 Then
                vPanBox = frmMap.Box4
                vLocation = New Point(280, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 5 Then
                vPanBox = frmMap.Box5
                vLocation = New Point(296, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 6 Then
                vPanBox = frmMap.Box6
                vLocation = New Point(312, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 7 Then
                vPanBox = frmMap.Box7
                vLocation = New Point(328, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 8 Then
                vPanBox = frmMap.Box8
                vLocation = New Point(344, ImageBox.Size.Height + ImageBox.Location.Y + 8)
            ElseIf x = 9 Then
                vPanBox = frmMap.Box9
                vLocation = New Point(232, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            ElseIf x = 10 Then
                vPanBox = frmMap.Box10
                vLocation = New Point(248, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            ElseIf x = 11 Then
                vPanBox = frmMap.Box11
                vLocation = New Point(264, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            ElseIf x = 12 Then
                vPanBox = frmMap.Box12
                vLocation = New Point(280, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            ElseIf x = 13 Then
                vPanBox = frmMap.Box13
                vLocation = New Point(296, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            ElseIf x = 14 Then
                vPanBox = frmMap.Box14
                vLocation = New Point(312, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            ElseIf x = 15 Then
                vPanBox = frmMap.Box15
                vLocation = New Point(328, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            ElseIf x = 16 Then
                vPanBox = frmMap.Box16
                vLocation = New Point(344, ImageBox.Size.Height + ImageBox.Location.Y + 24)
            End If

            vPanBox.Visible = False

            vPanBox.Location = vLocation

            ' Format(x, "00") zero-pads the index, so x = 3 writes under toxx_03 and x = 16 under
            ' toxx_16. The system key is lower-cased, the same way ShowMap and ShowImage build
            ' their paths.
            XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/toxx_" & Format(x, "00") & "/xpos", "")
            XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/toxx_" & Format(x, "00") & "/ypos", "")

        Next

        ActionEvent.Instance.Log(Action.TypeEnum.USER_COMMAND, "Clear Map Pins")

    End Sub

    Private Sub cmdZoomAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomAll.Click

        ' Any error from the zoom or the save is skipped. A failing ZoomTo therefore still
        ' attempts the save, and nothing reaches the user.
        On Error Resume Next

        AxMap.ActiveMap.DataSets.ZoomTo()
        ' Each zoom handler overwrites vAppPath & vProlinx & ".ptm" with the current view. The
        ' ZoomIn and ZoomOut handlers do this without error trapping, so their failures propagate.
        AxMap.SaveMapAs(vAppPath & vProlinx & ".ptm")

    End Sub

    Private Sub cmdZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomIn.Click
        AxMap.ActiveMap.ZoomIn()
        AxMap.SaveMapAs(vAppPath & vProlinx & ".ptm")
    End Sub

    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
        AxMap.ActiveMap.ZoomOut()
        AxMap.SaveMapAs(vAppPath & vProlinx & ".ptm")
    End Sub

    ''' <summary>
    ''' Switches to the MapPoint view: the map control and the locations group are shown, the Clear
    ''' and Change buttons are hidden, and the zoom and clear-map buttons appear.
    ''' </summary>
    Private Sub ShowMap()

        mnuMap.Checked = True
        mnuLayout.Checked = False
        mnuAlarmLog.Checked = False

        grpAlarmLog.Visible = False
        grpLocations.Visible = True

        AxMap.Visible = True

        AxMap.ActiveMap.PlaceCategories.Visible = 0 'False

        ' Markers in the tray below the picture belong to the layout view; UpdateToxXIcon shows
        ' them again there. Markers placed on the picture lie under the map.
        For Each vBox As Control In grpLocations.Controls
            ' Like "Box*" picks the marker boxes by name. Of those, only boxes whose top is at or
            ' below ImageBox.Bottom are hidden.
            If vBox.Name Like "Box*" And vBox.Top >= ImageBox.Bottom Then vBox.Visible = False
        Next

        cmdClear.Visible = False
        cmdChange.Visible = False
        cmdZoomIn.Visible = True
        cmdZoomOut.Visible = True
        cmdZoomAll.Visible = True
        cmdClearMap.Visible = True

        ' vView records the active mode: 1 for the map here, 2 for the image layout set in
        ' ShowImage.
        vView = 1

        XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/last", "MAP")

    End Sub

    ''' <summary>
    ''' Switches to the layout view, reversing ShowMap's map and button visibility. It does not
    ''' itself show the tray markers again.
    ''' </summary>
    Private Sub ShowImage()

        mnuMap.Checked = False
        mnuLayout.Checked = True
        mnuAlarmLog.Checked = False

        grpLocations.Visible = True
        grpAlarmLog.Visible = False

        AxMap.Visible = False

        cmdClear.Visible = True
        cmdChange.Visible = True
        cmdZoomIn.Visible = False
        cmdZoomOut.Visible = False
        cmdZoomAll.Visible = False
        cmdClearMap.Visible = False

        vView = 2

        XMLWrite("torlebex/systems/" & LCase(vProlinx) & "/last", "IMAGE")

    End Sub

    ''' <summary>
    ''' The sender is matched by name to its field. Because vPanBox is typed as Object, every later
    ''' member access on it is late-bound.
    ''' </summary>
    Private Sub Box_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    Box1.MouseDown, Box2.MouseDown, Box3.MouseDown, Box4.MouseDown, Box5.MouseDown, Box6.MouseDown, Box7.MouseDown, Box8.MouseDown, Box9.MouseDown, Box10.MouseDown, Box11.MouseDown, Box12.MouseDown, Box13.MouseDown, Box14.MouseDown, Box15.MouseDown, Box16.MouseDown

        Dim vPanBox As Object

        If sender.name = "Box1" Then vPanBox = Box1
        If sender.name = "Box2" Then vPanBox = Box2
        If sender.name = "Box3" Then vPanBox = Box3
        If sender.name = "Box4" Then vPanBox = Box4
        If sender.name = "Box5" Then vPanBox = Box5
        If sender.name = "Box6" Then vPanBox = Box6
        If sender.name = "Box7" Then vPanBox = Box7
        If sender.name = "Box8" Then vPanBox = Box8
        If sender.name = "Box9" Then vPanBox = Box9
        If sender.name = "Box10" Then vPanBox = Box10
        If sender.name = "Box11" Then vPanBox = Box11
        If sender.name = "Box12" Then vPanBox = Box12
        If sender.name = "Box13" Then vPanBox = Box13
        If sender.name = "Box14" Then vPanBox = Box14
        If sender.name = "Box15" Then vPanBox = Box15
        If sender.name = "Box16" Then vPanBox = Box16

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            vDrag = True
            ' The grab point is stored negated so that MouseMove can add it as an offset. For
            ' example, grabbing 5 pixels into the box gives vMouseX = -5.
            vMouseX = (0 - e.X)
            vMouseY = (0 - e.Y)

            ' vx and vy are the mouse position in form client coordinates minus the box's
            ' Location, which is relative to the box's parent container.
            Dim vx As Integer = Me.PointToClient(MousePosition).X - vPanBox.Location.X
            Dim vy As Integer = Me.PointToClient(MousePosition).Y - vPanBox.Location.Y

            ' The clip rectangle starts at vx, vy. Because its width is ClientSize.Width minus the
            ' box width minus vx, its right edge always lands at ClientSize.Width minus the box
            ' width, and the bottom edge works the same way. For example, with the mouse at client
            ' (300, 200), the box at (290, 190) and 16 wide, in a 600-wide form, vx is 10 and the
            ' rectangle runs from X 10 to X 584.
            Dim vNewWidth As Integer = ClientSize.Width - (vPanBox.Width + vx)
            Dim vNewHeight As Integer = ClientSize.Height - (vPanBox.Height + vy)

            Cursor.Clip = Me.RectangleToScreen(New _
            Rectangle(vx, vy, vNewWidth, vNewHeight))

            ' Invalidate only queues a repaint of the box.
            vPanBox.Invalidate()
        End If

    End Sub

    Private Sub Box_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    Box1.MouseMove, Box2.MouseMove, Box3.MouseMove, Box4.MouseMove, Box5.MouseMove, Box6.MouseMove, Box7.MouseMove, Box8.MouseMove, Box9.MouseMove, Box10.MouseMove, Box11.MouseMove, Box12.MouseMove, Box13.MouseMove, Box14.MouseMove, Box15.MouseMove, Box16.MouseMove

        Dim vPanBox As Object

        If sender.name = "Box1" Then vPanBox = Box1
        If sender.name = "Box2" Then vPanBox = Box2
        If sender.name = "Box3" Then vPanBox = Box3
        If sender.name = "Box4" Then vPanBox = Box4
        If sender.name = "Box5" Then vPanBox = Box5
        If sender.name = "Box6" Then vPanBox = Box6
        If sender.name = "Box7" Then vPanBox = Box7
        If sender.name = "Box8" Then vPanBox = Box8
        If sender.name = "Box9" Then vPanBox = Box9
        If sender.name = "Box10" Then vPanBox = Box10
        If sender.name = "Box11" Then vPanBox = Box11
        If sender.name = "Box12" Then vPanBox = Box12
        If sender.name = "Box13" Then vPanBox = Box13
        If sender.name = "Box14" Then vPanBox = Box14
        If sender.name = "Box15" Then vPanBox = Box15
        If sender.name = "Box16" Then vPanBox = Box16

        ' The box moves only while vDrag is set. MouseDown sets it, and nothing in this file
        ' clears it.
        If vDrag Then
            Dim vTargetPos As Point = Me.PointToClient(MousePosition)
            ' The offset subtracts the grab point and grpLocations' position, turning form client
            ' coordinates into coordinates inside the group. For example, with the mouse at (300,
            ' 200), a grab 5 pixels in on each axis and the group at (20, 40), the box goes to
            ' (275, 155).
            vTargetPos.Offset(vMouseX - grpLocations.Location.X, vMouseY - grpLocations.Location.Y)
            vPanBox.Location = vTargetPos
        End If

    End Sub

End Class
