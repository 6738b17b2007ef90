''' <summary>
''' Dialog that lets the user pick one command and hands it back through frmMap.data and
''' frmMap.command before closing. On load, the wake-up option is offered only when the selected
''' unit's status reads "Sleep Mode".
''' </summary>
Public Class TransmitForm


    Private Sub TransmitCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransmitCancel.Click
        ' Only data is cleared here; command keeps whatever value it already held.
        frmMap.data = ""
        Me.Close()
    End Sub

    Private Sub TransmitOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransmitOK.Click
        If RadioButton1.Checked Then
            frmMap.data = "1"
            frmMap.command = ACKNOWLEDGE_COMMAND
        ElseIf RadioButton2.Checked Then
            frmMap.data = "1"
            frmMap.command = SHUTDOWN_COMMAND
        ElseIf RadioButton3.Checked Then
            frmMap.data = "1"
            frmMap.command = HIBERNATE_COMMAND
        ElseIf RadioButton4.Checked Then
            ' Wake-up passes "0" as its data, where the other three commands pass "1".
            frmMap.data = "0"
            frmMap.command = WAKEUP_COMMAND
        Else
            frmMap.data = ""
            frmMap.command = ""
        End If
        Me.Close()
    End Sub

    Private Sub TransmitForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vIndex As Integer
        ' The index is the last two characters of vToxXFrozen, so a value ending in "07" gives 7.
        vIndex = CType(Microsoft.VisualBasic.Right(vToxXFrozen, 2), Integer)

        RadioButton4.Enabled = False
        If vToxXStatus(vProlinxNum, vIndex) = "Sleep Mode" Then
            RadioButton4.Enabled = True
        Else
            RadioButton4.Enabled = False
        End If
    End Sub
End Class
