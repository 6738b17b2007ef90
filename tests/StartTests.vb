Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsSettingsConnectsAndLogsTheSession()
        Program.Start()
        WaitFor(Function() EventLogLines().Any(Function(l) l.Contains("SAFECOM: Alpha Active")))

        Assert.True(Main.vKepwareOk)
        Assert.Equal(7844, Kepware.vOPCTagCount)
        Assert.Equal("Prolinx1", Main.vProlinx)
        Assert.Equal("Alpha System", OnUi(Function() Form.SystemName.Text))
        Assert.Equal("Delta", OnUi(Function() Form.lblProlinx4Name.Text))

        Dim lines As String() = EventLogLines()
        Assert.Contains(lines, Function(l) l.Contains("TorleBex Session Initiated"))
        Dim logFile As String = Directory.GetFiles(ActionEvent.Instance.LogDirectory).OrderBy(Function(f) File.GetCreationTime(f)).Last()
        Dim fileText As String
        Using reader As New StreamReader(New FileStream(logFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            fileText = reader.ReadToEnd()
        End Using
        Assert.Contains("TorleBex Session Initiated", fileText)
        Assert.Contains("SAFECOM: Alpha Active", fileText)

        ' The session's log in memory keeps one entry a line, and each entry's type reads back.
        Dim entries As String() = ActionEvent.Instance.LogViewAll.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        Dim active As String = entries.First(Function(l) l.EndsWith("SAFECOM: Alpha Active"))
        Assert.Contains(entries, Function(l) l.EndsWith("TorleBex Session Initiated"))
        Dim typeText As String = active.Split({" - "}, StringSplitOptions.None)(1).Trim()
        Assert.Equal("System Init", typeText)
        Assert.Equal(Action.TypeEnum.SYSTEM_INIT, ComponentModel.TypeDescriptor.GetConverter(GetType(Action.TypeEnum)).ConvertFromString(typeText))
    End Sub

End Class
