''' <summary>The map, graphical layout and event log views and the window sizing, from the program's start.</summary>
Public Class ViewTests
    Inherits RunningProgram

    ''' <summary>
    ''' Looks the pin up by name on the form's thread; a missing pin comes back as Nothing, which
    ''' the tests use to see removal.
    ''' </summary>
    Private Shared Function Pin(ByVal name As String) As MapPoint.Pushpin
        Return OnUi(Function() Form.AxMap.ActiveMap.FindPushpin(name))
    End Function

    <Fact>
    Public Sub MapPlacesMovesAndRemovesPinsAndKeepsEachSystemsMap()
        ' The two GPS menu items move unit 1's single pin between two places. A count of 1 after
        ' the move shows the pin was moved, not duplicated.
        Simulating()
        Click(Form.mnuMap)
        Try
            Click(Form.mnuToxXUnit1GPSLoc1)
            WaitFor(Function() Pin("SAFEMTX_01") IsNot Nothing AndAlso Pin("SAFEMTX_01").Note.StartsWith("Lat:40.4344 Long:-80.1302"))
            Click(Form.mnuToxXUnit1GPSLoc2)
            WaitFor(Function() Pin("SAFEMTX_01") IsNot Nothing AndAlso Pin("SAFEMTX_01").Note.StartsWith("Lat:30.3228 Long:-81.637"))
            Assert.Equal(1, OnUi(Function() Form.AxMap.ActiveMap.Pushpins.Count))

            Click(Form.cmdZoomIn)
            Assert.Equal(2, OnUi(Function() Form.AxMap.ActiveMap.Zoom))
            ' Zoom goes from 1 to 2 with one zoom-in. System 1's pins are saved to its own .ptm
            ' file, which Start deletes before each run.
            Assert.Contains("SAFEMTX_01", File.ReadAllText(Path.Combine(AppDir, "Prolinx1.ptm")))

            ' Switching to system 2 must show a map without the pin. Switching back must restore
            ' both the pin and zoom 2, so each system keeps its own map state.
            CallForm("Prolinx2_Click", Form.Prolinx2, EventArgs.Empty)
            Assert.Null(Pin("SAFEMTX_01"))
            CallForm("Prolinx1_Click", Form.Prolinx1, EventArgs.Empty)
            Assert.NotNull(Pin("SAFEMTX_01"))
            Assert.Equal(2, OnUi(Function() Form.AxMap.ActiveMap.Zoom))
            ' The second location's longitude must also reach unit 1's entry in the shared arrays.
            WaitFor(Function() Main.vLong2(1, 1) = -81.637)
        Finally
            ' In Finally so the pin is removed even after a failed assertion, leaving none for
            ' later map tests.
            Click(Form.mnuToxXUnit1GPSDisable)
        End Try
        WaitFor(Function() Pin("SAFEMTX_01") Is Nothing)
        Click(Form.cmdClearMap)
        ' Clear must send the zoom back to 1.
        Assert.Equal(1, OnUi(Function() Form.AxMap.ActiveMap.Zoom))
    End Sub

    <Fact>
    Public Sub LocateOpensTheMapOnTheSelectedDetector()
        Simulating()
        Click(Form.mnuLayout)
        Click(Form.mnuToxXUnit1GPSLoc1)
        Try
            ' Locate needs a position, so the test waits for unit 1's latitude before freezing the
            ' display on detector 1.
            WaitFor(Function() Main.vLatitude(1, 1) = 40.4344)
            SelectDetector(Form.pictureBoxToxX01)
            Dim from As Integer = LogCount()
            Click(Form.cmdLocate)
            ' Locate must switch to the map, record "Map" as system 1's active view and centre the
            ' map on that detector's pin.
            Assert.True(OnUi(Function() Form.mnuMap.Checked AndAlso Form.AxMap.Visible))
            Assert.Equal("Map", Main.vActiveView(1))
            Assert.Same(Pin("SAFEMTX_01"), OnUi(Function() Form.AxMap.ActiveMap.Centre))
            WaitForLine(from, "Alpha Instrument:  1 - SAFEMTX Locate")
        Finally
            Click(Form.mnuToxXUnit1GPSDisable)
            ' Undoes SelectDetector; otherwise the display stays frozen on the detector for the
            ' tests that follow.
            ResumeCycle()
        End Try
    End Sub

    <Fact>
    Public Sub LayoutKeepsMarkersOnThePictureAndRestoresViewImageAndMarkers()
        Started()
        Click(Form.mnuLayout)
        ' Positions are checked against the picture box. A marker with no saved place stands in a
        ' tray row 8 pixels below the picture, Box2 at x 248 and Box3 at x 264.
        Dim picture As Rectangle = OnUi(Function() New Rectangle(Form.ImageBox.Location, Form.ImageBox.Size))
        Dim onPicture As New Point(picture.X + 40, picture.Y + 30)
        WaitFor(Function() OnUi(Function() Form.Box2.Visible AndAlso Form.Box2.Location = New Point(248, picture.Bottom + 8) AndAlso Form.Box3.Visible AndAlso Not Form.Box4.Visible))
        Click(Form.mnuMap)
        Assert.False(OnUi(Function() Form.Box2.Visible OrElse Form.Box3.Visible))
        Click(Form.mnuLayout)
        WaitFor(Function() OnUi(Function() Form.Box2.Visible AndAlso Form.Box3.Visible))
        OnUi(Sub()
                 Form.Box2.Location = onPicture
                 Form.Box3.Location = New Point(picture.Right + 5, picture.Y)
             End Sub)
        ' Dropping a marker on the picture saves its xpos. A drop 5 pixels right of the picture
        ' saves nothing and sends the marker back to its tray slot at 264.
        CallForm("Box_MouseUp", Form.Box2, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        CallForm("Box_MouseUp", Form.Box3, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal(CStr(onPicture.X), XML.XMLRead("torlebex/systems/prolinx1/toxx_02/xpos"))
        Assert.Equal("", XML.XMLRead("torlebex/systems/prolinx1/toxx_03/xpos"))
        Assert.Equal(New Point(264, picture.Bottom + 8), OnUi(Function() Form.Box3.Location))

        ' A 100 by 50 picture saved as system 1's last image lets the test recognise it afterwards
        ' by its size.
        Using site As New Bitmap(100, 50)
            site.Save(Path.Combine(AppDir, "Site.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        XML.XMLWrite("torlebex/systems/prolinx1/lastimage", Path.Combine(AppDir, "Site.jpg"))
        CallForm("Prolinx2_Click", Form.Prolinx2, EventArgs.Empty)
        ' Bravo's unit 2 has no saved place: its marker stands in its tray slot, not at Alpha's spot.
        Assert.Equal(New Point(248, picture.Bottom + 8), OnUi(Function() Form.Box2.Location))
        OnUi(Sub() Form.Box2.Visible = False)
        ' Hiding Box2 and opening the alarm log before returning checks that system 1 restores its
        ' own layout view, image and marker position, not the view last used.
        Click(Form.mnuAlarmLog)
        CallForm("Prolinx1_Click", Form.Prolinx1, EventArgs.Empty)
        Assert.Equal("IMAGE", XML.XMLRead("torlebex/systems/prolinx1/last"))
        Assert.True(OnUi(Function() Form.mnuLayout.Checked AndAlso Form.Box2.Visible AndAlso Form.Box2.Location = onPicture))
        Assert.Equal(New Size(100, 50), OnUi(Function() Form.ImageBox.Image.Size))
        CallForm("Prolinx2_Click", Form.Prolinx2, EventArgs.Empty)
        ' System 2 must keep the alarm log view that was chosen while it was active.
        Assert.True(OnUi(Function() Form.grpAlarmLog.Visible AndAlso Not Form.grpLocations.Visible))
        CallForm("Prolinx1_Click", Form.Prolinx1, EventArgs.Empty)

        ' Clear must wipe the saved position and put the marker back in its tray slot.
        Click(Form.cmdClear)
        Assert.Equal("", XML.XMLRead("torlebex/systems/prolinx1/toxx_02/xpos"))
        Assert.Equal(New Point(248, picture.Bottom + 8), OnUi(Function() Form.Box2.Location))
        Click(Form.mnuMap)
    End Sub

    <Fact>
    Public Sub EventLogHistoryHandsTheChosenLogToTheDesktopOpener()
        Started()
        ' The chosen log's name holds a space, so the opener must receive the whole path as a
        ' single argument.
        Dim logFile As String = Directory.GetFiles(ActionEvent.Instance.LogDirectory, "*.log").Last()
        Assert.Contains(" ", Path.GetFileName(logFile))
        Dim args As String() = Opened(Sub()
                                          ' Begin is used because the menu opens a modal chooser;
                                          ' Invoke would block until it closed, while the test
                                          ' must fill it in first.
                                          Begin(Sub() Form.menuItemViewEventLogHistory.PerformClick())
                                          Dim chooser As Form = Dialog("View Previous Session Event Logs")
                                          ' The combo box with empty text is the one filled;
                                          ' typing the file name there must come back as the log's
                                          ' full path.
                                          OnUi(Sub() chooser.Controls.OfType(Of ComboBox)().Single(Function(c) c.Text = "").Text = Path.GetFileName(logFile))
                                          Answer(chooser, "Open")
                                      End Sub)
        Assert.Equal({logFile}, args)
    End Sub

    <Fact>
    Public Sub ResizingScalesTheWindowAndKeepsMarkersOnThePicture()
        Started()
        Click(Form.mnuLayout)
        Dim picture As Rectangle = OnUi(Function() New Rectangle(Form.ImageBox.Location, Form.ImageBox.Size))
        WaitFor(Function() OnUi(Function() Form.Box1.Visible))
        ' The marker is placed at the picture's centre. After the window grows, it must stay
        ' within 2 pixels of the new centre, so markers scale with the picture.
        OnUi(Sub() Form.Box1.Location = New Point(picture.X + picture.Width \ 2, picture.Y + picture.Height \ 2))
        Dim columnWidth As Integer = OnUi(Function() Form.dataGridSensorData.TableStyles(0).GridColumnStyles(1).Width)
        Try
            OnUi(Sub() Form.Size = New Size(1400, 1000))
            Dim grown As Rectangle = OnUi(Function() New Rectangle(Form.ImageBox.Location, Form.ImageBox.Size))
            Assert.True(grown.Width > picture.Width AndAlso grown.Height > picture.Height)
            Dim marker As Point = OnUi(Function() Form.Box1.Location)
            Assert.InRange(marker.X, grown.X + grown.Width \ 2 - 2, grown.X + grown.Width \ 2 + 2)
            Assert.InRange(marker.Y, grown.Y + grown.Height \ 2 - 2, grown.Y + grown.Height \ 2 + 2)
            Assert.True(OnUi(Function() Form.dataGridSensorData.TableStyles(0).GridColumnStyles(1).Width) > columnWidth)
            Assert.True(OnUi(Function() Form.StatusBar1.Panels(0).Width) > 0)
            ' The logo's height must follow its width divided by 2.7.
            Assert.Equal(OnUi(Function() CInt(Form.ELRONEXLogo.Width / 2.7)), OnUi(Function() Form.ELRONEXLogo.Height))

            ' Asking for 800 by 600 must end at 1024 by 724, so the window keeps a minimum size.
            OnUi(Sub() Form.Size = New Size(800, 600))
            Assert.Equal(New Size(1024, 724), OnUi(Function() Form.Size))
        Finally
            ' Clear and Map restore the markers and the default view for other tests; the window
            ' stays at its minimum size.
            Click(Form.cmdClear)
            Click(Form.mnuMap)
        End Try
    End Sub

End Class
