''' <summary>The rules under the detector commands: when writes are dropped, and what the dialogs hand on.</summary>
Public Class CommandRulesTests
    Inherits RunningProgram

    <Fact>
    Public Sub WritesSkipAGatewayInErrorOrDisabledAndUnknownTagsAreLogged()
        Started()
        OnUi(Sub()
                 ' Gateway 1 is put in ENet Error before an indirect write to its unit 9, so
                 ' Write_Address is expected to keep its starting value "0" below.
                 Main.vSafeComStatus(1) = "ENet Error"
                 Kepware.IndirectWrite("ToxX_09", "1", "27", "1")
                 ' Gateway 3 is disabled for just this one plain write, and its Message tag must
                 ' keep its starting value.
                 Main.vSafeComStatus(3) = "Disabled"
                 Kepware.OPCWrite("Prolinx3.Tags.ToxX_07_Message", "DROPPED")
                 ' Both statuses go back to Enabled before the last write, so only the unknown-tag
                 ' rule can stop that write and leave the LOG.TXT line.
                 Main.vSafeComStatus(1) = "Enabled"
                 Main.vSafeComStatus(3) = "Enabled"
                 Kepware.OPCWrite("Prolinx1.Tags.ToxX_01_Nothing", "1")
             End Sub)
        Assert.Equal("0", OpcValue("Prolinx1.Tags.ToxX_09_Write_Address"))
        Assert.Equal("0", OpcValue("Prolinx3.Tags.ToxX_07_Message"))
        Assert.Contains("Tag Prolinx1.Tags.ToxX_01_Nothing Not Found to Write", SharedText(Path.Combine(AppDir, "LOG.TXT")))
    End Sub

    <Fact>
    Public Sub MessageIsNotSentWhenCancelledOrWhenTheGatewayIsInError()
        Started()
        Dim sent As String = Nothing
        ' Begin runs WriteASCII without waiting, so the test can answer the input dialog;
        ' cancelling must give an empty string and leave the Message tag at "0".
        Begin(Sub() sent = Kepware.WriteASCII("ToxX_08"))
        Answer(Dialog("Torlebex"), "Cancel")
        WaitFor(Function() sent IsNot Nothing)
        Assert.Equal("", sent)
        Assert.Equal("0", OpcValue("Prolinx1.Tags.ToxX_08_Message"))

        ' This call runs straight in OnUi with nothing to answer a dialog, so with gateway 1
        ' disabled WriteASCII is expected to return "" without asking for text.
        OnUi(Sub()
                 Main.vSafeComStatus(1) = "Disabled"
                 sent = Kepware.WriteASCII("ToxX_08")
                 Main.vSafeComStatus(1) = "Enabled"
             End Sub)
        Assert.Equal("", sent)
    End Sub

    <Fact>
    Public Sub TransmitDialogHandsOnEachCommandWithItsData()
        Started()
        Dim pairs As New List(Of String)
        ' The empty choice unchecks all four buttons, which is expected to hand on an empty
        ' command and empty data, giving "/".
        For Each choice As String In {"RadioButton2", "RadioButton3", "RadioButton4", ""}
            Begin(Sub()
                      ' The Sleep Mode status on the frozen detector is what the test relies on to
                      ' enable RadioButton4; the unit number comes from the last two characters of
                      ' vToxXFrozen, so "ToxX_01" gives 1.
                      Main.vToxXStatus(Main.vProlinxNum, CInt(Right(Main.vToxXFrozen, 2))) = "Sleep Mode"
                      Dim transmit As New TransmitForm()
                      transmit.ShowDialog()
                  End Sub)
            Dim dialog As TransmitForm = CType(Program.Dialog("Transmit Command"), TransmitForm)
            OnUi(Sub()
                     Assert.True(dialog.RadioButton4.Enabled)
                     For Each radio As RadioButton In {dialog.RadioButton1, dialog.RadioButton2, dialog.RadioButton3, dialog.RadioButton4}
                         radio.Checked = radio.Name = choice
                     Next
                 End Sub)
            Answer(dialog, "OK")
            ' Read right after Answer, so Form.command and Form.data must already hold this
            ' choice's pair.
            pairs.Add(Form.command & "/" & Form.data)
        Next
        Assert.Equal({"27/1", "29/1", "29/0", "/"}, pairs.ToArray())
    End Sub

End Class
