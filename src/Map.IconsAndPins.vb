' Keeps each unit's map pushpin and its status icon in step with unit state held in shared arrays.
' UpdateStatus handles one unit per call: it first sets the icon and label colour through
' ToxXStatus, then removes the pin or calls LocatePin. LocatePin calls UpdateGPS only when the
' coordinates differ from the last-known pair in vLat2 and vLong2, so those arrays decide when a
' pin is redrawn. Each array is indexed by the controller (vProlinxNum, or the last character of
' vProlinx) and by the unit number, which is the last two characters of the unit name. Nothing
' runs until vStartup is True.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Math

Partial Public Class Map
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws one unit's map pushpin at its current coordinates, or removes it when either
    ''' coordinate is zero. ToxX is a unit name whose last two characters are the unit number;
    ''' together with the last character of vProlinx, they index the coordinate arrays.
    ''' </summary>
    Public Sub UpdateGPS(ByVal ToxX As String)
        Dim newLocation As MapPoint.Location
        Dim pushpin As MapPoint.Pushpin
        Dim pushpinExists As Boolean
        ' These are declared as String but are compared with 0 below. With Option Strict Off, that
        ' comparison converts the text to a number, so a stored 0 reads as having no fix.
        Dim sLongitude As String = 0
        Dim sLatitude As String = 0

        On Error GoTo Errorhandler

        pushpinExists = True

        ' Map pins are named with SAFEMTX in place of ToxX, so ToxX_05 becomes SAFEMTX_05. Every
        ' later find, add and delete in this sub uses that name, and the last two characters are
        ' still the unit number.
        ToxX = Replace(ToxX, "ToxX", "SAFEMTX")

        If AxMap.ActiveMap.FindPushpin(ToxX) Is Nothing Then
            pushpinExists = False
        End If

        ' Right(ToxX, 2) on SAFEMTX_05 gives "05", which converts to array index 5.
        sLatitude = vLatitude(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2))
        sLongitude = vLongitude(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2))

        ' A zero in either coordinate is treated as no position, so the pin is removed rather than
        ' drawn at 0,0. A pin is placed only when both coordinates are nonzero.
        If sLongitude <> 0 And sLatitude <> 0 Then
            If pushpinExists Then
                ' Any existing pin with this name is deleted and a new one is added, rather than
                ' moved, so each change of position rebuilds the pin.
                If AxMap.ActiveMap.FindPushpin(ToxX).Name = ToxX Then
                    AxMap.ActiveMap.FindPushpin(ToxX).Delete()
                End If
            End If
            ' GetLocation is given latitude first and then longitude, both as the strings read
            ' above.
            newLocation = AxMap.ActiveMap.GetLocation(sLatitude, sLongitude)
            AxMap.ActiveMap.AddPushpin(newLocation, ToxX)
            ' The new pin is found again by name so that its note and symbol can be set.
            pushpin = AxMap.ActiveMap.FindPushpin(ToxX)
            pushpin.Note = "Lat:" & sLatitude & " Long:" & sLongitude & vbCrLf
            ' The symbol is offset by the unit number: Val("05") is 5, so unit 05 gets symbol 212
            ' and unit 16 gets 223.
            pushpin.Symbol = 207 + Val(Strings.Right(ToxX, 2))
            newLocation = Nothing
        Else
            If pushpinExists Then
                If AxMap.ActiveMap.FindPushpin(ToxX).Name = ToxX Then
                    ' Clearing the last-known pair makes LocatePin see a difference at the next
                    ' nonzero fix, so the pin is placed again then.
                    vLong2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) = 0
                    vLat2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) = 0
                    AxMap.ActiveMap.FindPushpin(ToxX).Delete()
                End If
            End If
        End If


' The normal path also reaches this label. With no error pending the test is false and the sub
' ends. A NullReferenceException, such as a pin lookup returning Nothing, resumes at the following
' statement. Any other error ends the sub without running the remaining steps, and clears the
' last-known position so that LocatePin tries the pin again on the next poll.
Errorhandler:
        If TypeOf Err.GetException Is NullReferenceException Then Resume Next
        If Err.Number <> 0 Then
            vLong2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) = 0
            vLat2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) = 0
        End If

    End Sub
    '---------------------------------------------------------------------------
    '  Purpose of ToxXStatus is to control what the Instrument status
    '  icons look like for both map and the status screens.
    '---------------------------------------------------------------------------
    Private Sub ToxXStatus(ByVal ToxX As String, ByVal Status As String, ByVal InstrumentTypeId As Utils.InstrumentType)
        ' Each status test is a separate If, not an ElseIf chain. A status that matches none of
        ' them leaves im as Nothing, so the picture box is cleared. ENet Error and Comm Error
        ' share the Comm image, and Sleep Mode uses the Enabled image.
        Dim im As Drawing.Image

        Select Case InstrumentTypeId
            Case Utils.InstrumentType.SAFEMTX
                If Status = "ENet Error" Then im = LoadImagesSAFEMTX.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesSAFEMTX.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesSAFEMTX.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesSAFEMTX.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesSAFEMTX.Instance.Ack()
                ' In VB, comparing a String with Nothing is also true for an empty string, so an
                ' empty or missing status shows the Disabled image.
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesSAFEMTX.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesSAFEMTX.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesSAFEMTX.Instance.Enabled()
            Case Utils.InstrumentType.Sirius
                If Status = "ENet Error" Then im = LoadImagesSirius.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesSirius.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesSirius.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesSirius.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesSirius.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesSirius.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesSirius.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesSirius.Instance.Enabled()
            Case Utils.InstrumentType.HAZMATCAD
                If Status = "ENet Error" Then im = LoadImagesHAZMATCAD.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesHAZMATCAD.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesHAZMATCAD.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesHAZMATCAD.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesHAZMATCAD.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesHAZMATCAD.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesHAZMATCAD.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesHAZMATCAD.Instance.Enabled()
            Case Utils.InstrumentType.HAZMATCAD_Plus
                If Status = "ENet Error" Then im = LoadImagesHAZMATCADPlus.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesHAZMATCADPlus.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesHAZMATCADPlus.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesHAZMATCADPlus.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesHAZMATCADPlus.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesHAZMATCADPlus.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesHAZMATCADPlus.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesHAZMATCADPlus.Instance.Enabled()
            Case Utils.InstrumentType.MultiRAE_Plus
                If Status = "ENet Error" Then im = LoadImagesMultiRAEPlus.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesMultiRAEPlus.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesMultiRAEPlus.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesMultiRAEPlus.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesMultiRAEPlus.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesMultiRAEPlus.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesMultiRAEPlus.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesMultiRAEPlus.Instance.Enabled()
            Case Utils.InstrumentType.QRAE_Plus
                If Status = "ENet Error" Then im = LoadImagesQRAEPlus.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesQRAEPlus.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesQRAEPlus.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesQRAEPlus.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesQRAEPlus.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesQRAEPlus.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesQRAEPlus.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesQRAEPlus.Instance.Enabled()
            Case Utils.InstrumentType.ppbRAE
                If Status = "ENet Error" Then im = LoadImagesPpbRAE.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesPpbRAE.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesPpbRAE.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesPpbRAE.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesPpbRAE.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesPpbRAE.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesPpbRAE.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesPpbRAE.Instance.Enabled()
            Case Utils.InstrumentType.miniRAE_2000
                If Status = "ENet Error" Then im = LoadImagesMiniRAE2000.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesMiniRAE2000.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesMiniRAE2000.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesMiniRAE2000.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesMiniRAE2000.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesMiniRAE2000.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesMiniRAE2000.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesMiniRAE2000.Instance.Enabled()
            Case Utils.InstrumentType.Sentry
                If Status = "ENet Error" Then im = LoadImagesSentry.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesSentry.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesSentry.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesSentry.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesSentry.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesSentry.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesSentry.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesSentry.Instance.Enabled()
            ' Instrument types not listed above use the SAFEMTX image set.
            Case Else
                If Status = "ENet Error" Then im = LoadImagesSAFEMTX.Instance.Comm()
                If Status = "Comm Error" Then im = LoadImagesSAFEMTX.Instance.Comm()
                If Status = "Fault" Then im = LoadImagesSAFEMTX.Instance.Fault()
                If Status = "Alarm" Then im = LoadImagesSAFEMTX.Instance.Alarm()
                If Status = "Ack Alarm" Then im = LoadImagesSAFEMTX.Instance.Ack()
                If Status = "Disabled" Or Status = Nothing Then im = LoadImagesSAFEMTX.Instance.Disabled()
                If Status = "Enabled" Then im = LoadImagesSAFEMTX.Instance.Enabled()
                If Status = "Sleep Mode" Then im = LoadImagesSAFEMTX.Instance.Enabled()
        End Select

        ' A disabled controller overrides both the unit's own status and its instrument type. The
        ' icon is then always the SAFEMTX Disabled image.
        If vSafeComStatus(Strings.Right(vProlinx, 1)) = "Disabled" Then
            im = LoadImagesSAFEMTX.Instance.Disabled()
        End If

        Dim PictureBox As System.Windows.Forms.PictureBox = nothing
        Dim Label As System.Windows.Forms.Label = nothing

        ' Only the exact names ToxX_01 through ToxX_16 select a picture box and label. Callers
        ' must pass the unit name in this form, not the SAFEMTX pin name used on the map.
        Select Case ToxX
            Case "ToxX_01"
                PictureBox = pictureBoxToxX01
                Label = labelToxXNumber01
            Case "ToxX_02"
                PictureBox = pictureBoxToxX02
                Label = labelToxXNumber02
            Case "ToxX_03"
                PictureBox = pictureBoxToxX03
                Label = labelToxXNumber03
            Case "ToxX_04"
                PictureBox = pictureBoxToxX04
                Label = labelToxXNumber04
            Case "ToxX_05"
                PictureBox = pictureBoxToxX05
                Label = labelToxXNumber05
            Case "ToxX_06"
                PictureBox = pictureBoxToxX06
                Label = labelToxXNumber06
            Case "ToxX_07"
                PictureBox = pictureBoxToxX07
                Label = labelToxXNumber07
            Case "ToxX_08"
                PictureBox = pictureBoxToxX08
                Label = labelToxXNumber08
            Case "ToxX_09"
                PictureBox = pictureBoxToxX09
                Label = labelToxXNumber09
            Case "ToxX_10"
                PictureBox = pictureBoxToxX10
                Label = labelToxXNumber10
            Case "ToxX_11"
                PictureBox = pictureBoxToxX11
                Label = labelToxXNumber11
            Case "ToxX_12"
                PictureBox = pictureBoxToxX12
                Label = labelToxXNumber12
            Case "ToxX_13"
                PictureBox = pictureBoxToxX13
                Label = labelToxXNumber13
            Case "ToxX_14"
                PictureBox = pictureBoxToxX14
                Label = labelToxXNumber14
            Case "ToxX_15"
                PictureBox = pictureBoxToxX15
                Label = labelToxXNumber15
            Case "ToxX_16"
                PictureBox = pictureBoxToxX16
                Label = labelToxXNumber16
        End Select
        PictureBox.Image = im

        ' The number label is greyed under the same conditions that give a Disabled icon: an empty
        ' or Disabled status, or a disabled controller. Every other status, including the error
        ' states, keeps the normal text colour.
        If Status = Nothing Or Status = "Disabled" Or vSafeComStatus(Strings.Right(vProlinx, 1)) = "Disabled" Then
            Label.ForeColor = System.Drawing.SystemColors.GrayText
        Else
            Label.ForeColor = System.Drawing.SystemColors.ControlText
        End If

    End Sub

    '---------------------------------------------------------------------------
    '  Purpose of LocatePin is to find the instrument Latitude and
    '  Longitude and pass it onto the routine Updategps because it
    '  needs to update.
    '  Note use of vLong2 and vLat2 variable to store the last known
    '  actual coordinates.
    '  This stops the Pin from bouncing back to 0.0.0.0 coordinates
    '---------------------------------------------------------------------------
    Private Sub LocatePin(ByVal ToxX As String)
        ' Compares the current coordinates with the last-known pair, so UpdateGPS runs only when
        ' latitude or longitude has changed. An unchanged position therefore costs no map work on
        ' a poll. For example, a stored 0,0 and a current 51.5,-0.1 differ, so both values are
        ' copied and the pin is drawn.
        If vLongitude(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) <> vLong2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) _
        OrElse vLatitude(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) <> vLat2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) Then
            ' The last-known pair is stored before UpdateGPS runs. If the fix turns out to be
            ' zero, UpdateGPS resets the pair to 0, which makes the next nonzero reading count as
            ' a change.
            vLong2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) = vLongitude(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2))
            vLat2(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2)) = vLatitude(Strings.Right(vProlinx, 1), Strings.Right(ToxX, 2))
            UpdateGPS(ToxX)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes one unit's icon and then its map pin, using the status and instrument-type arrays
    ''' for the current controller. It also records in vDisEn whether the unit counts as enabled.
    ''' </summary>
    Private Sub UpdateStatus(ByVal ToxX As String)
        Dim ToxXNumber As Integer

        ' Until vStartup is True, neither the icon nor the pin is touched.
        If vStartup = False Then Exit Sub

        ' With Option Strict Off, the last two characters of the name convert to an integer, so
        ' ToxX_07 gives 7.
        ToxXNumber = Strings.Right(ToxX, 2)
        ' The icon is updated first, for every status, before the pin is removed or placed.
        ToxXStatus(ToxX, vToxXStatus(vProlinxNum, ToxXNumber), vInstrumentType(vProlinxNum, ToxXNumber))

        If vStartup = False Then
            For x As Integer = 1 To 16 : vDisEn(x) = "Disabled" : Next x
        End If

        If vStartup = True Then
            ' A disabled unit or a disabled controller removes the pin and marks the unit
            ' Disabled, without looking at its position.
            If vToxXStatus(vProlinxNum, ToxXNumber) = "Disabled" Or vSafeComStatus(vProlinxNum) = "Disabled" Then
                RemovePin(ToxX)
                ' vDisEn is indexed by the two-character text, which converts the same way, so
                ' "07" selects slot 7.
                vDisEn(Strings.Right(ToxX, 2)) = "Disabled"
            Else
                ' During a communication error the position is not checked and the pin is removed,
                ' but the unit still counts as enabled. RemovePin clears the stored last-known
                ' position, so the pin is placed again once the unit reports.
                If vToxXStatus(vProlinxNum, ToxXNumber) <> "Comm Error" And vToxXStatus(vProlinxNum, ToxXNumber) <> "ENet Error" Then
                    LocatePin(ToxX)
                End If

                If vToxXStatus(vProlinxNum, ToxXNumber) = "Comm Error" Or vToxXStatus(vProlinxNum, ToxXNumber) = "ENet Error" Then
                    RemovePin(ToxX)
                End If

                ' Every status other than Disabled, including the communication errors, marks the
                ' unit Enabled.
                vDisEn(Strings.Right(ToxX, 2)) = "Enabled"
                ' In the layout view an enabled unit's marker shows, in its tray slot until it is
                ' dragged onto the picture. RemovePin hides it again when the unit drops out.
                If vView = 2 Then grpLocations.Controls("Box" & ToxXNumber).Visible = True
            End If
        End If

    End Sub

End Class
