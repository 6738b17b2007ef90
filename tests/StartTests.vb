''' <summary>
''' Checks the program's start from two sides. The shared running instance must connect, load the
''' shipped settings and write the session's opening lines to the on-screen list, the log file and
''' the in-memory log. A second process, started from a copied build with edited settings, must
''' bring up Bravo when Alpha and Delta are switched off. The first test waits for the activation
''' line before it asserts, because startup work arrives through timers. The second test owns its
''' child process and kills it whether the wait succeeds or not.
''' </summary>
Public Class StartTests
    Inherits RunningProgram

    <Fact>
    Public Sub MainWindowLoadsSettingsConnectsAndLogsTheSession()
        WaitFor(Function() EventLogLines().Any(Function(l) l.Contains("SAFECOM: Alpha Active")))

        Assert.True(Main.vKepwareOk)
        ' The tag count follows from the shipped settings copied in at start, so editing that file
        ' changes this expected value.
        Assert.Equal(7844, Kepware.vOPCTagCount)
        Assert.Equal("Prolinx1", Main.vProlinx)
        Assert.Equal("Alpha System", OnUi(Function() Form.SystemName.Text))
        Assert.Equal("Delta", OnUi(Function() Form.lblProlinx4Name.Text))

        Dim lines As String() = EventLogLines()
        Assert.Contains(lines, Function(l) l.Contains("TorleBex Session Initiated"))
        ' The newest file by creation time is taken as this session's log. It is read with shared
        ' access because the program still holds it open for writing.
        Dim logFile As String = Directory.GetFiles(ActionEvent.Instance.LogDirectory).OrderBy(Function(f) File.GetCreationTime(f)).Last()
        Dim fileText As String = SharedText(logFile)
        Assert.Contains("TorleBex Session Initiated", fileText)
        Assert.Contains("SAFECOM: Alpha Active", fileText)

        ' The session's log in memory keeps one entry a line, and each entry's type reads back.
        Dim entries As String() = ActionEvent.Instance.LogViewAll.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        Dim active As String = entries.First(Function(l) l.EndsWith("SAFECOM: Alpha Active"))
        Assert.Contains(entries, Function(l) l.EndsWith("TorleBex Session Initiated"))
        ' The second " - "-separated field holds the entry's type, which must convert back through
        ' the enum's type converter to the same value.
        Dim typeText As String = active.Split({" - "}, StringSplitOptions.None)(1).Trim()
        Assert.Equal("System Init", typeText)
        Assert.Equal(Action.TypeEnum.SYSTEM_INIT, ComponentModel.TypeDescriptor.GetConverter(GetType(Action.TypeEnum)).ConvertFromString(typeText))
    End Sub

    <Fact>
    Public Sub StartWithAlphaAndDeltaDisabledActivatesBravo()
        ' A second copy of the program, started as the README starts it, with its own settings.
        Dim program As String = Path.Combine(AppDir, "..", "..", "..", "..", "src")
        ' The copy is rebuilt on each run so that logs from an earlier run cannot satisfy the wait
        ' below.
        Dim copy As String = Path.Combine(AppDir, "DisabledStart")
        If Directory.Exists(copy) Then Directory.Delete(copy, True)
        Directory.CreateDirectory(copy)
        For Each built As String In Directory.GetFiles(Path.Combine(program, "bin", "Debug", "net48"))
            File.Copy(built, Path.Combine(copy, Path.GetFileName(built)))
        Next
        Dim settings As New System.Xml.XmlDocument()
        settings.Load(Path.Combine(program, "Content", "torlebex.xml"))
        settings.SelectSingleNode("torlebex/systems/prolinx1/enabled").InnerText = "NO"
        settings.SelectSingleNode("torlebex/systems/prolinx4/enabled").InnerText = "NO"
        settings.Save(Path.Combine(copy, "torlebex.xml"))

        Dim active As String = Nothing
        Using running As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(copy, "Torlebex.exe") & """") With {.UseShellExecute = False})
            Try
                WaitFor(Function()
                            If Not Directory.Exists(Path.Combine(copy, "Log")) Then Return False
                            For Each logFile As String In Directory.GetFiles(Path.Combine(copy, "Log"))
                                ' Each pass rescans every log file and keeps the result of the
                                ' last file read; the line ending in " Active" names the system
                                ' that came up. The wait allows 120 seconds because a whole second
                                ' program must start.
                                active = SharedText(logFile).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault(Function(l) l.EndsWith(" Active"))
                            Next
                            Return active IsNot Nothing
                        End Function, 120)
            Finally
                ' The kill sits in Finally so the child process ends even when the wait times out.
                running.Kill()
            End Try
        End Using
        Assert.EndsWith("SAFECOM: Bravo Active", active)
    End Sub

End Class
