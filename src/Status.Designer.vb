Option Strict On
Option Explicit On 

Partial Class Status
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Windows Form Designer generated code
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Status))
        Me.Label5 = New System.Windows.Forms.Label
        Me.Prolinx_Cmd_Errors = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Prolinx_Cmd_Responses = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblModel = New System.Windows.Forms.Label
        Me.lblFirmware = New System.Windows.Forms.Label
        Me.lblOS = New System.Windows.Forms.Label
        Me.lblProdRun = New System.Windows.Forms.Label
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ProlinxBox = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(80, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Timed Out"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Prolinx_Cmd_Errors
        '
        Me.Prolinx_Cmd_Errors.BackColor = System.Drawing.Color.Transparent
        Me.Prolinx_Cmd_Errors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prolinx_Cmd_Errors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Prolinx_Cmd_Errors.Location = New System.Drawing.Point(80, 264)
        Me.Prolinx_Cmd_Errors.Name = "Prolinx_Cmd_Errors"
        Me.Prolinx_Cmd_Errors.Size = New System.Drawing.Size(96, 16)
        Me.Prolinx_Cmd_Errors.TabIndex = 30
        Me.Prolinx_Cmd_Errors.Text = "XXXXXXXXX"
        Me.Prolinx_Cmd_Errors.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(80, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Received"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Prolinx_Cmd_Responses
        '
        Me.Prolinx_Cmd_Responses.BackColor = System.Drawing.Color.Transparent
        Me.Prolinx_Cmd_Responses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prolinx_Cmd_Responses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Prolinx_Cmd_Responses.Location = New System.Drawing.Point(80, 232)
        Me.Prolinx_Cmd_Responses.Name = "Prolinx_Cmd_Responses"
        Me.Prolinx_Cmd_Responses.Size = New System.Drawing.Size(96, 16)
        Me.Prolinx_Cmd_Responses.TabIndex = 28
        Me.Prolinx_Cmd_Responses.Text = "XXXXXXXXX"
        Me.Prolinx_Cmd_Responses.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(72, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 17)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Message Stats"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 17)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Model :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 17)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Firmware :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 17)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Operating System :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 17)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Production Run :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModel
        '
        Me.lblModel.BackColor = System.Drawing.Color.Transparent
        Me.lblModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModel.Location = New System.Drawing.Point(152, 80)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(88, 17)
        Me.lblModel.TabIndex = 37
        Me.lblModel.Text = "XXXXXXX"
        Me.lblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFirmware
        '
        Me.lblFirmware.BackColor = System.Drawing.Color.Transparent
        Me.lblFirmware.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirmware.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirmware.Location = New System.Drawing.Point(152, 104)
        Me.lblFirmware.Name = "lblFirmware"
        Me.lblFirmware.Size = New System.Drawing.Size(88, 17)
        Me.lblFirmware.TabIndex = 38
        Me.lblFirmware.Text = "XXXXXXX"
        Me.lblFirmware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOS
        '
        Me.lblOS.BackColor = System.Drawing.Color.Transparent
        Me.lblOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOS.Location = New System.Drawing.Point(152, 128)
        Me.lblOS.Name = "lblOS"
        Me.lblOS.Size = New System.Drawing.Size(88, 17)
        Me.lblOS.TabIndex = 39
        Me.lblOS.Text = "XXXXXXX"
        Me.lblOS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProdRun
        '
        Me.lblProdRun.BackColor = System.Drawing.Color.Transparent
        Me.lblProdRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProdRun.Location = New System.Drawing.Point(152, 152)
        Me.lblProdRun.Name = "lblProdRun"
        Me.lblProdRun.Size = New System.Drawing.Size(88, 17)
        Me.lblProdRun.TabIndex = 40
        Me.lblProdRun.Text = "XXXXXXX"
        Me.lblProdRun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PollTimer
        '
        '
        'ProlinxBox
        '
        Me.ProlinxBox.Image = CType(resources.GetObject("ProlinxBox.Image"), System.Drawing.Image)
        Me.ProlinxBox.Location = New System.Drawing.Point(96, 8)
        Me.ProlinxBox.Name = "ProlinxBox"
        Me.ProlinxBox.Size = New System.Drawing.Size(64, 64)
        Me.ProlinxBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ProlinxBox.TabIndex = 41
        Me.ProlinxBox.TabStop = False
        '
        'Status
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(250, 296)
        Me.Controls.Add(Me.ProlinxBox)
        Me.Controls.Add(Me.lblProdRun)
        Me.Controls.Add(Me.lblOS)
        Me.Controls.Add(Me.lblFirmware)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Prolinx_Cmd_Errors)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Prolinx_Cmd_Responses)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Status"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Status"
        Me.ResumeLayout(False)

    End Sub
#End Region

#Region "Local Vars"
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProlinxBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Prolinx_Cmd_Responses As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents Prolinx_Cmd_Errors As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProdRun As System.Windows.Forms.Label
    Friend WithEvents lblOS As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFirmware As System.Windows.Forms.Label
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
#End Region

End Class
