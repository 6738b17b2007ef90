<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Overview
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
	Friend WithEvents lblProlinx1Name As System.Windows.Forms.Label
	Friend WithEvents lblProlinx2Name As System.Windows.Forms.Label
	Friend WithEvents lblProlinx1Address As System.Windows.Forms.Label
	Friend WithEvents lblProlinx2Address As System.Windows.Forms.Label
	Friend WithEvents cmdDefaults As System.Windows.Forms.Button
	Friend WithEvents PollTimer As System.Windows.Forms.Timer
	Friend WithEvents Prolinx1 As System.Windows.Forms.PictureBox
	Friend WithEvents Prolinx2 As System.Windows.Forms.PictureBox
	Friend WithEvents cmdProlinx1Name As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx1Address As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx1Disable As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx1Enable As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx2Disable As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx2Enable As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx2Address As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx2Name As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdProlinx4Enable As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx3Name As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx3Address As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx3Enable As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx3Disable As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx4Name As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx4Address As System.Windows.Forms.Button
	Friend WithEvents cmdProlinx4Disable As System.Windows.Forms.Button
	Friend WithEvents Prolinx3 As System.Windows.Forms.PictureBox
	Friend WithEvents Prolinx4 As System.Windows.Forms.PictureBox
	Friend WithEvents lblProlinx3Name As System.Windows.Forms.Label
	Friend WithEvents lblProlinx3Address As System.Windows.Forms.Label
	Friend WithEvents lblProlinx4Name As System.Windows.Forms.Label
	Friend WithEvents lblProlinx4Address As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Overview))
		Me.lblProlinx1Name = New System.Windows.Forms.Label
		Me.lblProlinx2Name = New System.Windows.Forms.Label
		Me.Prolinx1 = New System.Windows.Forms.PictureBox
		Me.Prolinx2 = New System.Windows.Forms.PictureBox
		Me.lblProlinx1Address = New System.Windows.Forms.Label
		Me.lblProlinx2Address = New System.Windows.Forms.Label
		Me.cmdDefaults = New System.Windows.Forms.Button
		Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
		Me.cmdProlinx1Name = New System.Windows.Forms.Button
		Me.cmdProlinx1Address = New System.Windows.Forms.Button
		Me.cmdProlinx1Disable = New System.Windows.Forms.Button
		Me.cmdProlinx1Enable = New System.Windows.Forms.Button
		Me.cmdProlinx2Disable = New System.Windows.Forms.Button
		Me.cmdProlinx2Enable = New System.Windows.Forms.Button
		Me.cmdProlinx2Address = New System.Windows.Forms.Button
		Me.cmdProlinx2Name = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.cmdOk = New System.Windows.Forms.Button
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.Prolinx3 = New System.Windows.Forms.PictureBox
		Me.lblProlinx3Name = New System.Windows.Forms.Label
		Me.lblProlinx3Address = New System.Windows.Forms.Label
		Me.cmdProlinx3Name = New System.Windows.Forms.Button
		Me.cmdProlinx3Address = New System.Windows.Forms.Button
		Me.cmdProlinx3Enable = New System.Windows.Forms.Button
		Me.cmdProlinx3Disable = New System.Windows.Forms.Button
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.Prolinx4 = New System.Windows.Forms.PictureBox
		Me.lblProlinx4Name = New System.Windows.Forms.Label
		Me.lblProlinx4Address = New System.Windows.Forms.Label
		Me.cmdProlinx4Name = New System.Windows.Forms.Button
		Me.cmdProlinx4Address = New System.Windows.Forms.Button
		Me.cmdProlinx4Enable = New System.Windows.Forms.Button
		Me.cmdProlinx4Disable = New System.Windows.Forms.Button
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblProlinx1Name
		'
		Me.lblProlinx1Name.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx1Name.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx1Name.Location = New System.Drawing.Point(80, 24)
		Me.lblProlinx1Name.Name = "lblProlinx1Name"
		Me.lblProlinx1Name.Size = New System.Drawing.Size(120, 24)
		Me.lblProlinx1Name.TabIndex = 3
		Me.lblProlinx1Name.Text = "Alpha"
		Me.lblProlinx1Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblProlinx2Name
		'
		Me.lblProlinx2Name.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx2Name.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx2Name.Location = New System.Drawing.Point(80, 24)
		Me.lblProlinx2Name.Name = "lblProlinx2Name"
		Me.lblProlinx2Name.Size = New System.Drawing.Size(120, 24)
		Me.lblProlinx2Name.TabIndex = 4
		Me.lblProlinx2Name.Text = "Bravo"
		Me.lblProlinx2Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Prolinx1
		'
		Me.Prolinx1.BackColor = System.Drawing.SystemColors.Control
		Me.Prolinx1.Image = CType(resources.GetObject("Prolinx1.Image"), System.Drawing.Image)
		Me.Prolinx1.Location = New System.Drawing.Point(8, 16)
		Me.Prolinx1.Name = "Prolinx1"
		Me.Prolinx1.Size = New System.Drawing.Size(64, 64)
		Me.Prolinx1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Prolinx1.TabIndex = 8
		Me.Prolinx1.TabStop = False
		'
		'Prolinx2
		'
		Me.Prolinx2.BackColor = System.Drawing.SystemColors.Control
		Me.Prolinx2.Image = CType(resources.GetObject("Prolinx2.Image"), System.Drawing.Image)
		Me.Prolinx2.Location = New System.Drawing.Point(8, 16)
		Me.Prolinx2.Name = "Prolinx2"
		Me.Prolinx2.Size = New System.Drawing.Size(64, 64)
		Me.Prolinx2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Prolinx2.TabIndex = 9
		Me.Prolinx2.TabStop = False
		'
		'lblProlinx1Address
		'
		Me.lblProlinx1Address.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx1Address.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx1Address.Location = New System.Drawing.Point(80, 48)
		Me.lblProlinx1Address.Name = "lblProlinx1Address"
		Me.lblProlinx1Address.Size = New System.Drawing.Size(144, 24)
		Me.lblProlinx1Address.TabIndex = 10
		Me.lblProlinx1Address.Text = "192.168.0.2"
		Me.lblProlinx1Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblProlinx2Address
		'
		Me.lblProlinx2Address.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx2Address.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx2Address.Location = New System.Drawing.Point(80, 48)
		Me.lblProlinx2Address.Name = "lblProlinx2Address"
		Me.lblProlinx2Address.Size = New System.Drawing.Size(144, 24)
		Me.lblProlinx2Address.TabIndex = 11
		Me.lblProlinx2Address.Text = "192.168.0.3"
		Me.lblProlinx2Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdDefaults
		'
		Me.cmdDefaults.BackColor = System.Drawing.Color.Transparent
		Me.cmdDefaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDefaults.Location = New System.Drawing.Point(240, 368)
		Me.cmdDefaults.Name = "cmdDefaults"
		Me.cmdDefaults.Size = New System.Drawing.Size(72, 24)
		Me.cmdDefaults.TabIndex = 12
		Me.cmdDefaults.Text = "Defaults"
		'
		'PollTimer
		'
		Me.PollTimer.Interval = 1000
		'
		'cmdProlinx1Name
		'
		Me.cmdProlinx1Name.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx1Name.Location = New System.Drawing.Point(312, 16)
		Me.cmdProlinx1Name.Name = "cmdProlinx1Name"
		Me.cmdProlinx1Name.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx1Name.TabIndex = 317
		Me.cmdProlinx1Name.Text = "Rename"
		'
		'cmdProlinx1Address
		'
		Me.cmdProlinx1Address.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx1Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx1Address.Location = New System.Drawing.Point(312, 48)
		Me.cmdProlinx1Address.Name = "cmdProlinx1Address"
		Me.cmdProlinx1Address.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx1Address.TabIndex = 318
		Me.cmdProlinx1Address.Text = "Change IP"
		'
		'cmdProlinx1Disable
		'
		Me.cmdProlinx1Disable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx1Disable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx1Disable.Location = New System.Drawing.Point(232, 48)
		Me.cmdProlinx1Disable.Name = "cmdProlinx1Disable"
		Me.cmdProlinx1Disable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx1Disable.TabIndex = 320
		Me.cmdProlinx1Disable.Text = "Disable"
		'
		'cmdProlinx1Enable
		'
		Me.cmdProlinx1Enable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx1Enable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx1Enable.Location = New System.Drawing.Point(232, 16)
		Me.cmdProlinx1Enable.Name = "cmdProlinx1Enable"
		Me.cmdProlinx1Enable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx1Enable.TabIndex = 319
		Me.cmdProlinx1Enable.Text = "Enable"
		'
		'cmdProlinx2Disable
		'
		Me.cmdProlinx2Disable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx2Disable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx2Disable.Location = New System.Drawing.Point(232, 48)
		Me.cmdProlinx2Disable.Name = "cmdProlinx2Disable"
		Me.cmdProlinx2Disable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx2Disable.TabIndex = 324
		Me.cmdProlinx2Disable.Text = "Disable"
		'
		'cmdProlinx2Enable
		'
		Me.cmdProlinx2Enable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx2Enable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx2Enable.Location = New System.Drawing.Point(232, 16)
		Me.cmdProlinx2Enable.Name = "cmdProlinx2Enable"
		Me.cmdProlinx2Enable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx2Enable.TabIndex = 323
		Me.cmdProlinx2Enable.Text = "Enable"
		'
		'cmdProlinx2Address
		'
		Me.cmdProlinx2Address.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx2Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx2Address.Location = New System.Drawing.Point(312, 48)
		Me.cmdProlinx2Address.Name = "cmdProlinx2Address"
		Me.cmdProlinx2Address.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx2Address.TabIndex = 322
		Me.cmdProlinx2Address.Text = "Change IP"
		'
		'cmdProlinx2Name
		'
		Me.cmdProlinx2Name.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx2Name.Location = New System.Drawing.Point(312, 16)
		Me.cmdProlinx2Name.Name = "cmdProlinx2Name"
		Me.cmdProlinx2Name.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx2Name.TabIndex = 321
		Me.cmdProlinx2Name.Text = "Rename"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Prolinx1)
		Me.GroupBox1.Controls.Add(Me.lblProlinx1Name)
		Me.GroupBox1.Controls.Add(Me.lblProlinx1Address)
		Me.GroupBox1.Controls.Add(Me.cmdProlinx1Name)
		Me.GroupBox1.Controls.Add(Me.cmdProlinx1Address)
		Me.GroupBox1.Controls.Add(Me.cmdProlinx1Enable)
		Me.GroupBox1.Controls.Add(Me.cmdProlinx1Disable)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(392, 88)
		Me.GroupBox1.TabIndex = 334
		Me.GroupBox1.TabStop = False
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.Prolinx2)
		Me.GroupBox2.Controls.Add(Me.lblProlinx2Name)
		Me.GroupBox2.Controls.Add(Me.lblProlinx2Address)
		Me.GroupBox2.Controls.Add(Me.cmdProlinx2Name)
		Me.GroupBox2.Controls.Add(Me.cmdProlinx2Address)
		Me.GroupBox2.Controls.Add(Me.cmdProlinx2Enable)
		Me.GroupBox2.Controls.Add(Me.cmdProlinx2Disable)
		Me.GroupBox2.Location = New System.Drawing.Point(8, 96)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(392, 88)
		Me.GroupBox2.TabIndex = 335
		Me.GroupBox2.TabStop = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.Color.Transparent
		Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.Location = New System.Drawing.Point(320, 368)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(72, 24)
		Me.cmdOk.TabIndex = 336
		Me.cmdOk.Text = "Ok"
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.Prolinx3)
		Me.GroupBox3.Controls.Add(Me.lblProlinx3Name)
		Me.GroupBox3.Controls.Add(Me.lblProlinx3Address)
		Me.GroupBox3.Controls.Add(Me.cmdProlinx3Name)
		Me.GroupBox3.Controls.Add(Me.cmdProlinx3Address)
		Me.GroupBox3.Controls.Add(Me.cmdProlinx3Enable)
		Me.GroupBox3.Controls.Add(Me.cmdProlinx3Disable)
		Me.GroupBox3.Location = New System.Drawing.Point(8, 184)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(392, 88)
		Me.GroupBox3.TabIndex = 337
		Me.GroupBox3.TabStop = False
		'
		'Prolinx3
		'
		Me.Prolinx3.BackColor = System.Drawing.SystemColors.Control
		Me.Prolinx3.Image = CType(resources.GetObject("Prolinx3.Image"), System.Drawing.Image)
		Me.Prolinx3.Location = New System.Drawing.Point(8, 16)
		Me.Prolinx3.Name = "Prolinx3"
		Me.Prolinx3.Size = New System.Drawing.Size(64, 64)
		Me.Prolinx3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Prolinx3.TabIndex = 9
		Me.Prolinx3.TabStop = False
		'
		'lblProlinx3Name
		'
		Me.lblProlinx3Name.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx3Name.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx3Name.Location = New System.Drawing.Point(80, 24)
		Me.lblProlinx3Name.Name = "lblProlinx3Name"
		Me.lblProlinx3Name.Size = New System.Drawing.Size(120, 24)
		Me.lblProlinx3Name.TabIndex = 4
		Me.lblProlinx3Name.Text = "Charlie"
		Me.lblProlinx3Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblProlinx3Address
		'
		Me.lblProlinx3Address.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx3Address.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx3Address.Location = New System.Drawing.Point(80, 48)
		Me.lblProlinx3Address.Name = "lblProlinx3Address"
		Me.lblProlinx3Address.Size = New System.Drawing.Size(144, 24)
		Me.lblProlinx3Address.TabIndex = 11
		Me.lblProlinx3Address.Text = "192.168.0.4"
		Me.lblProlinx3Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdProlinx3Name
		'
		Me.cmdProlinx3Name.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx3Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx3Name.Location = New System.Drawing.Point(312, 16)
		Me.cmdProlinx3Name.Name = "cmdProlinx3Name"
		Me.cmdProlinx3Name.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx3Name.TabIndex = 321
		Me.cmdProlinx3Name.Text = "Rename"
		'
		'cmdProlinx3Address
		'
		Me.cmdProlinx3Address.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx3Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx3Address.Location = New System.Drawing.Point(312, 48)
		Me.cmdProlinx3Address.Name = "cmdProlinx3Address"
		Me.cmdProlinx3Address.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx3Address.TabIndex = 322
		Me.cmdProlinx3Address.Text = "Change IP"
		'
		'cmdProlinx3Enable
		'
		Me.cmdProlinx3Enable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx3Enable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx3Enable.Location = New System.Drawing.Point(232, 16)
		Me.cmdProlinx3Enable.Name = "cmdProlinx3Enable"
		Me.cmdProlinx3Enable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx3Enable.TabIndex = 323
		Me.cmdProlinx3Enable.Text = "Enable"
		'
		'cmdProlinx3Disable
		'
		Me.cmdProlinx3Disable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx3Disable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx3Disable.Location = New System.Drawing.Point(232, 48)
		Me.cmdProlinx3Disable.Name = "cmdProlinx3Disable"
		Me.cmdProlinx3Disable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx3Disable.TabIndex = 324
		Me.cmdProlinx3Disable.Text = "Disable"
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.Prolinx4)
		Me.GroupBox4.Controls.Add(Me.lblProlinx4Name)
		Me.GroupBox4.Controls.Add(Me.lblProlinx4Address)
		Me.GroupBox4.Controls.Add(Me.cmdProlinx4Name)
		Me.GroupBox4.Controls.Add(Me.cmdProlinx4Address)
		Me.GroupBox4.Controls.Add(Me.cmdProlinx4Enable)
		Me.GroupBox4.Controls.Add(Me.cmdProlinx4Disable)
		Me.GroupBox4.Location = New System.Drawing.Point(8, 272)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(392, 88)
		Me.GroupBox4.TabIndex = 338
		Me.GroupBox4.TabStop = False
		'
		'Prolinx4
		'
		Me.Prolinx4.BackColor = System.Drawing.SystemColors.Control
		Me.Prolinx4.Image = CType(resources.GetObject("Prolinx4.Image"), System.Drawing.Image)
		Me.Prolinx4.Location = New System.Drawing.Point(8, 16)
		Me.Prolinx4.Name = "Prolinx4"
		Me.Prolinx4.Size = New System.Drawing.Size(64, 64)
		Me.Prolinx4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Prolinx4.TabIndex = 9
		Me.Prolinx4.TabStop = False
		'
		'lblProlinx4Name
		'
		Me.lblProlinx4Name.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx4Name.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx4Name.Location = New System.Drawing.Point(80, 24)
		Me.lblProlinx4Name.Name = "lblProlinx4Name"
		Me.lblProlinx4Name.Size = New System.Drawing.Size(120, 24)
		Me.lblProlinx4Name.TabIndex = 4
		Me.lblProlinx4Name.Text = "Delta"
		Me.lblProlinx4Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblProlinx4Address
		'
		Me.lblProlinx4Address.BackColor = System.Drawing.SystemColors.Control
		Me.lblProlinx4Address.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProlinx4Address.Location = New System.Drawing.Point(80, 48)
		Me.lblProlinx4Address.Name = "lblProlinx4Address"
		Me.lblProlinx4Address.Size = New System.Drawing.Size(144, 24)
		Me.lblProlinx4Address.TabIndex = 11
		Me.lblProlinx4Address.Text = "192.168.0.5"
		Me.lblProlinx4Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdProlinx4Name
		'
		Me.cmdProlinx4Name.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx4Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx4Name.Location = New System.Drawing.Point(312, 16)
		Me.cmdProlinx4Name.Name = "cmdProlinx4Name"
		Me.cmdProlinx4Name.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx4Name.TabIndex = 321
		Me.cmdProlinx4Name.Text = "Rename"
		'
		'cmdProlinx4Address
		'
		Me.cmdProlinx4Address.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx4Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx4Address.Location = New System.Drawing.Point(312, 48)
		Me.cmdProlinx4Address.Name = "cmdProlinx4Address"
		Me.cmdProlinx4Address.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx4Address.TabIndex = 322
		Me.cmdProlinx4Address.Text = "Change IP"
		'
		'cmdProlinx4Enable
		'
		Me.cmdProlinx4Enable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx4Enable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx4Enable.Location = New System.Drawing.Point(232, 16)
		Me.cmdProlinx4Enable.Name = "cmdProlinx4Enable"
		Me.cmdProlinx4Enable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx4Enable.TabIndex = 323
		Me.cmdProlinx4Enable.Text = "Enable"
		'
		'cmdProlinx4Disable
		'
		Me.cmdProlinx4Disable.BackColor = System.Drawing.Color.Transparent
		Me.cmdProlinx4Disable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProlinx4Disable.Location = New System.Drawing.Point(232, 48)
		Me.cmdProlinx4Disable.Name = "cmdProlinx4Disable"
		Me.cmdProlinx4Disable.Size = New System.Drawing.Size(72, 24)
		Me.cmdProlinx4Disable.TabIndex = 324
		Me.cmdProlinx4Disable.Text = "Disable"
		'
		'Overview
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(410, 399)
		Me.Controls.Add(Me.GroupBox4)
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.cmdDefaults)
		Me.Controls.Add(Me.GroupBox2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Overview"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "System Configuration"
		Me.TransparencyKey = System.Drawing.Color.Orange
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
