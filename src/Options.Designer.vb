Partial Public Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ImagePath As System.Windows.Forms.TextBox
    Friend WithEvents PollTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents CycleTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Restore As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents AudOnSafecomCommErr As System.Windows.Forms.CheckBox
    Friend WithEvents LogAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents LogFault As System.Windows.Forms.CheckBox
    Friend WithEvents LogComm As System.Windows.Forms.CheckBox
    Friend WithEvents LogEnaDis As System.Windows.Forms.CheckBox
    Friend WithEvents AudOnDevCommErr As System.Windows.Forms.CheckBox
    Friend WithEvents AudOnAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents AudOnFault As System.Windows.Forms.CheckBox
    Friend WithEvents LogAll As System.Windows.Forms.CheckBox
    Friend WithEvents RestoreEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents RestoreCleared As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Options))
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ImagePath = New System.Windows.Forms.TextBox
        Me.cmdBrowseFolder = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.PollTime = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.CycleTime = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Restore = New System.Windows.Forms.CheckBox
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RestoreCleared = New System.Windows.Forms.CheckBox
        Me.RestoreEnabled = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LogEnaDis = New System.Windows.Forms.CheckBox
        Me.LogComm = New System.Windows.Forms.CheckBox
        Me.LogFault = New System.Windows.Forms.CheckBox
        Me.LogAlarm = New System.Windows.Forms.CheckBox
        Me.LogAll = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.AudOnFault = New System.Windows.Forms.CheckBox
        Me.AudOnAlarm = New System.Windows.Forms.CheckBox
        Me.AudOnDevCommErr = New System.Windows.Forms.CheckBox
        Me.AudOnSafecomCommErr = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PollTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CycleTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ImagePath)
        Me.GroupBox2.Controls.Add(Me.cmdBrowseFolder)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(496, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Default Paths"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Image Files"
        '
        'ImagePath
        '
        Me.ImagePath.Location = New System.Drawing.Point(80, 24)
        Me.ImagePath.MaxLength = 32767
        Me.ImagePath.Name = "ImagePath"
        Me.ImagePath.Size = New System.Drawing.Size(304, 20)
        Me.ImagePath.TabIndex = 2
        Me.ImagePath.Text = ""
        '
        'cmdBrowseFolder
        '
        Me.cmdBrowseFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseFolder.Location = New System.Drawing.Point(392, 24)
        Me.cmdBrowseFolder.Name = "cmdBrowseFolder"
        Me.cmdBrowseFolder.Size = New System.Drawing.Size(24, 24)
        Me.cmdBrowseFolder.TabIndex = 7
        Me.cmdBrowseFolder.Text = "..."
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(376, 336)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 24)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(456, 336)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 24)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.PollTime)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.CycleTime)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(496, 88)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Polling"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(272, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "seconds."
        '
        'PollTime
        '
        Me.PollTime.Location = New System.Drawing.Point(224, 56)
        Me.PollTime.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.PollTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PollTime.Name = "PollTime"
        Me.PollTime.Size = New System.Drawing.Size(40, 20)
        Me.PollTime.TabIndex = 11
        Me.PollTime.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(192, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Poll 'locked' SAFEMTX units every"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(272, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "seconds."
        '
        'CycleTime
        '
        Me.CycleTime.Location = New System.Drawing.Point(224, 24)
        Me.CycleTime.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.CycleTime.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.CycleTime.Name = "CycleTime"
        Me.CycleTime.Size = New System.Drawing.Size(40, 20)
        Me.CycleTime.TabIndex = 8
        Me.CycleTime.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Cycle through SAFEMTX units every"
        '
        'Restore
        '
        Me.Restore.Checked = True
        Me.Restore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Restore.Location = New System.Drawing.Point(16, 24)
        Me.Restore.Name = "Restore"
        Me.Restore.Size = New System.Drawing.Size(256, 16)
        Me.Restore.TabIndex = 9
        Me.Restore.Text = "Load previous screen on startup"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(520, 312)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(512, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Startup"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RestoreCleared)
        Me.GroupBox1.Controls.Add(Me.RestoreEnabled)
        Me.GroupBox1.Controls.Add(Me.Restore)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 96)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuration"
        '
        'RestoreCleared
        '
        Me.RestoreCleared.Location = New System.Drawing.Point(16, 72)
        Me.RestoreCleared.Name = "RestoreCleared"
        Me.RestoreCleared.Size = New System.Drawing.Size(328, 16)
        Me.RestoreCleared.TabIndex = 11
        Me.RestoreCleared.Text = "Reload Safecom after ENET ERROR recovery"
        '
        'RestoreEnabled
        '
        Me.RestoreEnabled.Location = New System.Drawing.Point(16, 48)
        Me.RestoreEnabled.Name = "RestoreEnabled"
        Me.RestoreEnabled.Size = New System.Drawing.Size(256, 16)
        Me.RestoreEnabled.TabIndex = 10
        Me.RestoreEnabled.Text = "Load previously enabled units on startup"
        '
        'TabPage2
        '
        Me.TabPage2.CausesValidation = False
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(512, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Actions"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBox1)
        Me.GroupBox5.Controls.Add(Me.LogEnaDis)
        Me.GroupBox5.Controls.Add(Me.LogComm)
        Me.GroupBox5.Controls.Add(Me.LogFault)
        Me.GroupBox5.Controls.Add(Me.LogAlarm)
        Me.GroupBox5.Controls.Add(Me.LogAll)
        Me.GroupBox5.Enabled = False
        Me.GroupBox5.Location = New System.Drawing.Point(264, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(240, 168)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Event Logging"
        '
        'LogEnaDis
        '
        Me.LogEnaDis.Checked = True
        Me.LogEnaDis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LogEnaDis.Location = New System.Drawing.Point(40, 120)
        Me.LogEnaDis.Name = "LogEnaDis"
        Me.LogEnaDis.Size = New System.Drawing.Size(184, 16)
        Me.LogEnaDis.TabIndex = 18
        Me.LogEnaDis.Text = "Enable / disable devices"
        '
        'LogComm
        '
        Me.LogComm.Checked = True
        Me.LogComm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LogComm.Location = New System.Drawing.Point(40, 48)
        Me.LogComm.Name = "LogComm"
        Me.LogComm.Size = New System.Drawing.Size(184, 16)
        Me.LogComm.TabIndex = 17
        Me.LogComm.Text = "Communication"
        '
        'LogFault
        '
        Me.LogFault.Checked = True
        Me.LogFault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LogFault.Location = New System.Drawing.Point(40, 96)
        Me.LogFault.Name = "LogFault"
        Me.LogFault.Size = New System.Drawing.Size(184, 16)
        Me.LogFault.TabIndex = 16
        Me.LogFault.Text = "Fault conditions"
        '
        'LogAlarm
        '
        Me.LogAlarm.Checked = True
        Me.LogAlarm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LogAlarm.Location = New System.Drawing.Point(40, 72)
        Me.LogAlarm.Name = "LogAlarm"
        Me.LogAlarm.Size = New System.Drawing.Size(184, 16)
        Me.LogAlarm.TabIndex = 15
        Me.LogAlarm.Text = "Alarm conditions"
        '
        'LogAll
        '
        Me.LogAll.Checked = True
        Me.LogAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LogAll.Location = New System.Drawing.Point(16, 24)
        Me.LogAll.Name = "LogAll"
        Me.LogAll.Size = New System.Drawing.Size(208, 16)
        Me.LogAll.TabIndex = 14
        Me.LogAll.Text = "Log all events"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.AudOnFault)
        Me.GroupBox3.Controls.Add(Me.AudOnAlarm)
        Me.GroupBox3.Controls.Add(Me.AudOnDevCommErr)
        Me.GroupBox3.Controls.Add(Me.AudOnSafecomCommErr)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 168)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sound Alarm"
        '
        'AudOnFault
        '
        Me.AudOnFault.Location = New System.Drawing.Point(16, 96)
        Me.AudOnFault.Name = "AudOnFault"
        Me.AudOnFault.Size = New System.Drawing.Size(208, 16)
        Me.AudOnFault.TabIndex = 16
        Me.AudOnFault.Text = "On fault conditions"
        '
        'AudOnAlarm
        '
        Me.AudOnAlarm.Location = New System.Drawing.Point(16, 72)
        Me.AudOnAlarm.Name = "AudOnAlarm"
        Me.AudOnAlarm.Size = New System.Drawing.Size(208, 16)
        Me.AudOnAlarm.TabIndex = 15
        Me.AudOnAlarm.Text = "On alarm conditions"
        '
        'AudOnDevCommErr
        '
        Me.AudOnDevCommErr.Location = New System.Drawing.Point(16, 48)
        Me.AudOnDevCommErr.Name = "AudOnDevCommErr"
        Me.AudOnDevCommErr.Size = New System.Drawing.Size(208, 16)
        Me.AudOnDevCommErr.TabIndex = 14
        Me.AudOnDevCommErr.Text = "On device communication error"
        '
        'AudOnSafecomCommErr
        '
        Me.AudOnSafecomCommErr.Location = New System.Drawing.Point(16, 24)
        Me.AudOnSafecomCommErr.Name = "AudOnSafecomCommErr"
        Me.AudOnSafecomCommErr.Size = New System.Drawing.Size(208, 16)
        Me.AudOnSafecomCommErr.TabIndex = 13
        Me.AudOnSafecomCommErr.Text = "On Safecom communication error"
        '
        'CheckBox1
        '
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(40, 144)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(184, 16)
        Me.CheckBox1.TabIndex = 19
        Me.CheckBox1.Text = "User's command"
        '
        'Options
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(538, 375)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PollTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CycleTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
