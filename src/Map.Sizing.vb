' Keeps the Map form's layout in step as the window and the C1SizerLight control rescale its
' children. It also builds a caption for the current site and paints the frozen unit's number over
' its picture. The sixteen Box controls are kept out of the sizer's own scaling. Instead, a
' ResizingControl event for ImageBox records the image's old bounds in static fields, and the next
' ResizingControl event moves each box by the same fraction of the image it had before. The
' caption and the painted number are driven by the shared globals vProlinx, vProlinxNum,
' vToxXFrozen and vInstrumentType from Main.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.xml


Partial Public Class Map
    Inherits System.Windows.Forms.Form

	Private Sub Map_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' If either dimension is too small, both are reset, so a 1200 by 600 window also loses its
        ' extra width and becomes 1024 by 724.
        If Name = "Map" And (Me.Width < 1024 Or Me.Height < 724) Then
            Me.Width = 1024
            Me.Height = 724
        End If

	End Sub

    ''' <summary>
    ''' The static fields carry state from one sizer event to the next: an ImageBox event stores the
    ''' old image bounds, and the following event uses them to place the boxes.
    ''' </summary>
    Private Sub C1SizerLight1_ResizingControl(ByVal sender As Object, ByVal e As C1.Win.C1Sizer.C1SizerLightEventArgs) Handles C1SizerLight1.ResizingControl
        ' here I call brute force...
        Dim X, Y As Double
        Dim I As Integer
        ' Typed Object, so the calls below are late bound and need Option Strict Off.
        Dim vBox As Object
        Static vSizeIt As Boolean = False
        Static vImageSize As System.Drawing.Size
        Static vLeft As Integer
        Static vTop As Integer


        ' Cancelling stops the sizer from scaling the boxes itself, because the loop below places
        ' them relative to the map image.
        If e.Control.Name = "Box1" Or e.Control.Name = "Box2" Or e.Control.Name = "Box3" Or e.Control.Name = "Box4" Or e.Control.Name = "Box5" Or e.Control.Name = "Box6" Or e.Control.Name = "Box7" Or e.Control.Name = "Box8" Or e.Control.Name = "Box9" Or e.Control.Name = "Box10" Or e.Control.Name = "Box11" Or e.Control.Name = "Box12" Or e.Control.Name = "Box13" Or e.Control.Name = "Box14" Or e.Control.Name = "Box15" Or e.Control.Name = "Box16" Then
            e.Cancel = True
        End If

        ' Runs on the event after an ImageBox event, using the bounds saved then and the ImageBox
        ' size and location as read now.
        If vSizeIt Then     ' after sizer completes, then restore the far right boxes to the correct position
            vSizeIt = False
            For I = 1 To 16  ' now set all the toxX boxes.
                If I = 1 Then vBox = frmMap.Box1
                If I = 2 Then vBox = frmMap.Box2
                If I = 3 Then vBox = frmMap.Box3
                If I = 4 Then vBox = frmMap.Box4
                If I = 5 Then vBox = frmMap.Box5
                If I = 6 Then vBox = frmMap.Box6
                If I = 7 Then vBox = frmMap.Box7
                If I = 8 Then vBox = frmMap.Box8
                If I = 9 Then vBox = frmMap.Box9
                If I = 10 Then vBox = frmMap.Box10
                If I = 11 Then vBox = frmMap.Box11
                If I = 12 Then vBox = frmMap.Box12
                If I = 13 Then vBox = frmMap.Box13
                If I = 14 Then vBox = frmMap.Box14
                If I = 15 Then vBox = frmMap.Box15
                If I = 16 Then vBox = frmMap.Box16

                ' A visible box lying above the old image's bottom edge keeps its fractional
                ' position. For example, x 300 with old left 100 and old width 800 gives 0.25, and
                ' a new width of 1000 at left 120 puts it at 370.
                If vBox.Visible = True And vBox.location.y < vTop + vImageSize.Height Then
                    ' the point of insertion.   Point is in map width coordinates
                    X = ((vBox.location.x - vLeft) / vImageSize.Width)
                    ' now calculate the new position and size
                    vBox.Left = CInt((((ImageBox.Size.Width) * X)) + ImageBox.Location.X)

                    Y = (vBox.location.y - vTop) / vImageSize.Height
                    ' now calculate the new position and size
                    vBox.Top = CInt((((ImageBox.Size.Height) * Y)) + ImageBox.Location.Y)
                ElseIf I < 9 Then
                    ' Hidden boxes, and boxes below the image, are parked 16 pixels apart, with
                    ' boxes 1 to 8 in a row 8 pixels under the image.
                    vBox.left = 232 + (16 * (I - 1))
                    vBox.top = ImageBox.Size.Height + ImageBox.Location.Y + 8
                Else
                    ' Boxes 9 to 16 go in a second row 16 pixels below the first, starting again
                    ' at x 232.
                    vBox.left = 232 + (16 * (I - 9))
                    vBox.top = ImageBox.Size.Height + ImageBox.Location.Y + 24
                End If
            Next
        End If

        If e.Control.Name = "ImageBox" Then
            ' vSizeIt is always False here, because the block above has just cleared it, so the
            ' Else branch runs only while the form is hidden and nothing is recorded.
            If vSizeIt = False And Me.Visible = True Then
                vSizeIt = True
                vImageSize = ImageBox.Size
                vLeft = ImageBox.Location.X
                vTop = ImageBox.Location.Y

            Else
                vSizeIt = False
            End If
        End If

    End Sub

    	
    Private Sub C1SizerLight1_ResizingFont(ByVal sender As Object, ByVal e As C1.Win.C1Sizer.C1SizerLightEventArgs) Handles C1SizerLight1.ResizingFont
        ' Panel 0 takes whatever width panels 1 to 6 and a 2 pixel margin leave. A 1024 wide form
        ' with 700 pixels of other panels gives 322.
        If e.Control.Name = "StatusBar1" Then
            Dim statuspanels As Integer
            'adjust the width of the one status panel that stretches (panels[0] = the
            ' Status panel since that's the only one not ole automated.
            statuspanels = Me.Width - (StatusBar1.Panels.Item(1).Width + StatusBar1.Panels.Item(2).Width + StatusBar1.Panels.Item(3).Width + StatusBar1.Panels.Item(4).Width + StatusBar1.Panels.Item(5).Width + StatusBar1.Panels.Item(6).Width + 2)
            ' A negative width would be rejected by the panel, so it is clamped to zero.
            If statuspanels < 0 Then
                statuspanels = 0
            End If
            StatusBar1.Panels.Item(0).Width = statuspanels
        End If

        ' The boxes keep their font size, just as they keep their placement in ResizingControl.
        If e.Control.Name = "Box1" Or e.Control.Name = "Box2" Or e.Control.Name = "Box3" Or e.Control.Name = "Box4" Or e.Control.Name = "Box5" Or e.Control.Name = "Box6" Or e.Control.Name = "Box7" Or e.Control.Name = "Box8" Or e.Control.Name = "Box9" Or e.Control.Name = "Box10" Or e.Control.Name = "Box11" Or e.Control.Name = "Box12" Or e.Control.Name = "Box13" Or e.Control.Name = "Box14" Or e.Control.Name = "Box15" Or e.Control.Name = "Box16" Then
            e.Cancel = True
        End If

    End Sub
    Private Sub dataGridSensorData_Resize1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dataGridSensorData.Resize
        ' adjust the columns when resizing.  arbitrary sizes

        If Me.dataGridSensorData.TableStyles.Count > 0 Then
            Dim vSegment As Integer
            ' Int floors the seventh, and column 0 takes the remainder, so the columns always add
            ' up to the full width. A width of 703 gives 103, 200, 200 and 200.
            vSegment = Int(dataGridSensorData.Width / 7)
            dataGridSensorData.TableStyles.Item(0).GridColumnStyles.Item(0).Width = dataGridSensorData.Width - (vSegment * 6)
            dataGridSensorData.TableStyles.Item(0).GridColumnStyles.Item(1).Width = vSegment * 2
            dataGridSensorData.TableStyles.Item(0).GridColumnStyles.Item(2).Width = vSegment * 2
            dataGridSensorData.TableStyles.Item(0).GridColumnStyles.Item(3).Width = vSegment * 2
        End If
    End Sub

    Private Sub ELRONEXLogo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ELRONEXLogo.Resize
        ' Keeps the logo's width-to-height ratio at 2.7, so a width of 270 gives a height of 100.
        ' Under Option Strict Off, the Double result is rounded to an Integer.
        Me.ELRONEXLogo.Height = ELRONEXLogo.Width / 2.7
    End Sub
    ''' <summary>
    ''' Prefixes the sensor text with the name label of the Prolinx tab held in vProlinx, followed
    ''' by a CR LF line break.
    ''' </summary>
    Public Function SystemSensorText(ByVal sensorText As String) As String

        Dim vOutputString As String

        If vProlinx = "Prolinx1" Then
            ' label name needs to come from the tab in design mode  
            vOutputString = lblProlinx1Name.Text
        End If
        If vProlinx = "Prolinx2" Then
            vOutputString = lblProlinx2Name.Text
        End If
        If vProlinx = "Prolinx3" Then
            vOutputString = lblProlinx3Name.Text
        End If
        If vProlinx = "Prolinx4" Then
            vOutputString = lblProlinx4Name.Text
        End If
        ' If vProlinx matches none of the four names, vOutputString stays Nothing, which joins as
        ' an empty string, so the result starts with the line break.
        Return vOutputString & Chr(13) & Chr(10) & sensorText
    End Function
	
    Private Sub pictureBoxActiveToxX_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictureBoxActiveToxX.Paint
        Dim drawfont As New Drawing.Font("Arial", 16, FontStyle.Bold)  ' font for writing number
        Dim drawbrush As New Drawing.SolidBrush(Drawing.Color.White)    ' color
        Dim vString As String   ' string to display
        Dim vIndex As Integer
        Dim X, Y As Single

        ' Maps the frozen unit name to its column in vInstrumentType. Any other name leaves vIndex
        ' at 0.
        Select Case vToxXFrozen
            Case "ToxX_01" : vIndex = 1
            Case "ToxX_02" : vIndex = 2
            Case "ToxX_03" : vIndex = 3
            Case "ToxX_04" : vIndex = 4
            Case "ToxX_05" : vIndex = 5
            Case "ToxX_06" : vIndex = 6
            Case "ToxX_07" : vIndex = 7
            Case "ToxX_08" : vIndex = 8
            Case "ToxX_09" : vIndex = 9
            Case "ToxX_10" : vIndex = 10
            Case "ToxX_11" : vIndex = 11
            Case "ToxX_12" : vIndex = 12
            Case "ToxX_13" : vIndex = 13
            Case "ToxX_14" : vIndex = 14
            Case "ToxX_15" : vIndex = 15
            Case "ToxX_16" : vIndex = 16

        End Select

        ' The offsets position the number for a 136 by 168 reference picture, and half of any
        ' extra size is added to each. A width of 200 gives a Sentry X of 45 plus 32, which is 77.
        Select Case vInstrumentType(vProlinxNum, vIndex)
            Case Utils.InstrumentType.SAFEMTX
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.Sirius
                ' Sirius   
                X = 51 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 117 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.HAZMATCAD
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.HAZMATCAD_Plus
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.MultiRAE_Plus
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.QRAE_Plus
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.ppbRAE
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.miniRAE_2000
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
            Case Utils.InstrumentType.Sentry
                ' Sentry 
                X = 45 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 60 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)
                ' Sentry is the only case that draws the number in black rather than white.
                drawbrush.Color = Color.Black
            Case Else
                X = 35 + ((pictureBoxActiveToxX.Size.Width - 136) / 2)
                Y = 95 + ((pictureBoxActiveToxX.Size.Height - 168) / 2)

        End Select

        ' The number is taken from the name's last two characters. A one-digit result such as 5
        ' gets a leading space, giving " 5", so it takes up the same two places as 12.
        If Len(Format(CInt(Microsoft.VisualBasic.Right(vToxXFrozen, 2)), "##")) = 1 Then
            vString = " " & Format(CInt(Microsoft.VisualBasic.Right(vToxXFrozen, 2)), "##")
        Else
            vString = Format(CInt(Microsoft.VisualBasic.Right(vToxXFrozen, 2)), "##")
        End If

        Dim drawformat As New StringFormat
        e.Graphics.DrawString(vString, drawfont, drawbrush, X, Y, drawformat)
        ' The font, brush and format are created on every paint, so they are disposed here rather
        ' than left to the garbage collector.
        drawformat.Dispose()
        drawbrush.Dispose()
        drawfont.Dispose()
    End Sub

End Class
