' Shows a live status window for one gateway, selected by the shared value vStat, which must be
' set before the form loads. On load, the form fills its labels once, starts PollTimer, takes its
' title from the XML settings and shows the picture for that gateway. Each timer tick calls
' UpdateForm again, which copies matching values from the shared OPC tag arrays into the labels.
' Closing stops the timer and frees the picture.
Option Strict On
Option Explicit On 

Public Class Status
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Form Procedures"
    Private Sub Status_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filling the labels before starting the timer means they show values at once instead of
        ' after the first tick.
        UpdateForm()
        PollTimer.Start()
        ' The settings path is built from vStat; vStat "2" reads "torlebex/systems/prolinx2/name".
        Me.Text = XML.XMLRead("torlebex/systems/prolinx" & Main.vStat & "/name")
        Dim tImage As System.Drawing.Image
        ' Pick and display the correct drawing 
        ' and set properties of picture box
        If vStat = "1" Then
            tImage = System.Drawing.Image.FromFile(vAppPath & "Prolinx1.gif")
        End If
        If vStat = "2" Then
            tImage = System.Drawing.Image.FromFile(vAppPath & "Prolinx2.gif")
        End If
        If vStat = "3" Then
            tImage = System.Drawing.Image.FromFile(vAppPath & "Prolinx3.gif")
        End If
        If vStat = "4" Then
            tImage = System.Drawing.Image.FromFile(vAppPath & "Prolinx4.gif")
        End If
        ' For a vStat other than "1" to "4", tImage stays Nothing and the box shows no picture.
        ProlinxBox.Image = tImage
    End Sub
    Private Sub Status_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The timer is stopped first so no tick updates the form while it is closing.
        PollTimer.Stop()
        ' The picture loaded for this gateway is let go with the form, so its file is not held.
        Dim tImage As System.Drawing.Image = ProlinxBox.Image
        ProlinxBox.Image = Nothing
        If tImage IsNot Nothing Then tImage.Dispose()
    End Sub
    Private Sub PollTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
        UpdateForm()
    End Sub
#End Region

#Region "Form Functions"
    Private Sub UpdateForm()
        Dim iTag As Integer
        Try
            ' Get values from TAG datasource.
            For iTag = 1 To vOPCTagCount
                ' Item IDs are matched by their full text; with vStat "3", the item
                ' "Prolinx3.Tags.Prolinx_Errors" goes to Prolinx_Cmd_Errors, and items of other
                ' gateways are skipped.
                If vOPCItemID(iTag) = "Prolinx" & vStat & ".Tags.Prolinx_Model" Then
                    lblModel.Text = vOPCValue(iTag)
                End If
                If vOPCItemID(iTag) = "Prolinx" & vStat & ".Tags.Prolinx_Responses" Then
                    Prolinx_Cmd_Responses.Text = vOPCValue(iTag)
                End If
                If vOPCItemID(iTag) = "Prolinx" & vStat & ".Tags.Prolinx_Errors" Then
                    Prolinx_Cmd_Errors.Text = vOPCValue(iTag)
                End If
                If vOPCItemID(iTag) = "Prolinx" & vStat & ".Tags.Prolinx_Firmware_Revision" Then
                    lblFirmware.Text = vOPCValue(iTag)
                End If
                If vOPCItemID(iTag) = "Prolinx" & vStat & ".Tags.Prolinx_OS_Revision" Then
                    lblOS.Text = vOPCValue(iTag)
                End If
                If vOPCItemID(iTag) = "Prolinx" & vStat & ".Tags.Prolinx_Production_Run" Then
                    lblProdRun.Text = vOPCValue(iTag)
                End If
            Next
        Catch ex As Exception
            ' This runs on each failing tick, so a lasting fault shows a message box at every
            ' poll.
            MessageBox.Show("Update frmOverview Failed with Exception " & ex.Message, "OPC Error", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

End Class
