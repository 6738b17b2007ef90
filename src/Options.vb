' Settings dialog that loads the poll time, cycle time, image folder and three restore flags from
' an XML settings store through XMLRead, lets the user edit them, and on OK writes them back with
' XMLWrite. Flags are stored as the strings "YES" and "NO". After saving, OK reads the two times
' back and applies them to frmMap's PollTimer and CycleTimer. The four log checkboxes and LogAll
' are kept in step by click handlers.
Partial Public Class Options

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ImagePath.Text = XMLRead("torlebex/options/imagepath")
        PollTime.Value = XMLRead("torlebex/options/polltime")
        CycleTime.Value = XMLRead("torlebex/options/cycletime")


        ' Only the exact string "YES" checks the box, so "yes", "NO", an empty value or a missing
        ' node all leave it unchecked.
        If XMLRead("torlebex/options/restore") = "YES" Then
            Restore.Checked = True
        Else : Restore.Checked = False
        End If

        If XMLRead("torlebex/options/restoreenabled") = "YES" Then
            RestoreEnabled.Checked = True
        Else : RestoreEnabled.Checked = False
        End If

        If XMLRead("torlebex/options/restorecleared") = "YES" Then
            RestoreCleared.Checked = True
        Else : RestoreCleared.Checked = False
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        XMLWrite("torlebex/options/polltime", PollTime.Value)
        XMLWrite("torlebex/options/cycletime", CycleTime.Value)
        XMLWrite("torlebex/options/imagepath", ImagePath.Text)


        If Restore.Checked Then XMLWrite("torlebex/options/restore", "YES")
        If Restore.Checked = False Then XMLWrite("torlebex/options/restore", "NO")

        If RestoreEnabled.Checked Then XMLWrite("torlebex/options/restoreenabled", "YES")
        If RestoreEnabled.Checked = False Then XMLWrite("torlebex/options/restoreenabled", "NO")

        If RestoreCleared.Checked Then XMLWrite("torlebex/options/restorecleared", "YES")
        If RestoreCleared.Checked = False Then XMLWrite("torlebex/options/restorecleared", "NO")

        ' The interval is taken from the value just written to the store, not from the control,
        ' and converted from seconds to milliseconds, so a stored poll time of 5 gives 5000.
        frmMap.PollTimer.Interval = 1000 * CInt(XMLRead("torlebex/options/polltime"))
        frmMap.CycleTimer.Interval = 1000 * CInt(XMLRead("torlebex/options/cycletime"))

        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Nothing is written, so any edits made in the dialog are discarded.
        Me.Close()

    End Sub

    Private Sub cmdBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseFolder.Click

        ' The browser opens at the current path, and cancelling it leaves ImagePath unchanged.
        FolderBrowserDialog.SelectedPath = ImagePath.Text
        If FolderBrowserDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ImagePath.Text = FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub ReloadProlinxOnComm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' LogAll ends up checked only when all four individual boxes are checked, so clearing any one
    ''' of them clears LogAll.
    ''' </summary>
    Private Sub ChangeLogAll()

        If LogAlarm.Checked = True And LogComm.Checked = True And LogFault.Checked = True And LogEnaDis.Checked = True Then
            LogAll.Checked = True
        Else
            LogAll.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Setting Checked in code does not raise the four boxes' Click events, so ChangeLogAll does
    ''' not run again here.
    ''' </summary>
    Private Sub LogAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogAll.Click

        LogAlarm.Checked = LogAll.Checked
        LogComm.Checked = LogAll.Checked
        LogFault.Checked = LogAll.Checked
        LogEnaDis.Checked = LogAll.Checked

    End Sub

    Private Sub LogAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogAlarm.Click

        Call ChangeLogAll()

    End Sub

    Private Sub LogComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogComm.Click

        Call ChangeLogAll()

    End Sub

    Private Sub LogEnaDis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogEnaDis.Click

        Call ChangeLogAll()

    End Sub

    Private Sub LogFault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogFault.Click

        Call ChangeLogAll()

    End Sub

End Class
