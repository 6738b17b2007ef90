Partial Class Map
    Inherits System.Windows.Forms.Form

    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents CycleTimer As System.Windows.Forms.Timer
    Friend WithEvents cmdChange As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Panel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents ImageBox As System.Windows.Forms.PictureBox
	Friend WithEvents lblProlinx2Name As System.Windows.Forms.Label
	Friend WithEvents lblProlinx1Name As System.Windows.Forms.Label
	Friend WithEvents Prolinx1 As System.Windows.Forms.PictureBox
	Friend WithEvents Prolinx2 As System.Windows.Forms.PictureBox
	Friend WithEvents ELRONEXLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Box7 As System.Windows.Forms.PictureBox
    Friend WithEvents Box14 As System.Windows.Forms.PictureBox
    Friend WithEvents Box6 As System.Windows.Forms.PictureBox
    Friend WithEvents Box13 As System.Windows.Forms.PictureBox
    Friend WithEvents Box5 As System.Windows.Forms.PictureBox
    Friend WithEvents Box12 As System.Windows.Forms.PictureBox
    Friend WithEvents Box11 As System.Windows.Forms.PictureBox
    Friend WithEvents Box10 As System.Windows.Forms.PictureBox
    Friend WithEvents Box4 As System.Windows.Forms.PictureBox
    Friend WithEvents Box9 As System.Windows.Forms.PictureBox
    Friend WithEvents Box3 As System.Windows.Forms.PictureBox
    Friend WithEvents Box2 As System.Windows.Forms.PictureBox
    Friend WithEvents Box1 As System.Windows.Forms.PictureBox
    Friend WithEvents Box15 As System.Windows.Forms.PictureBox
    Friend WithEvents Box8 As System.Windows.Forms.PictureBox
    Friend WithEvents Box16 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents cmdEnable As System.Windows.Forms.Button
    Friend WithEvents cmdDisable As System.Windows.Forms.Button
    Friend WithEvents SystemName As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLocate As System.Windows.Forms.Button
    Friend WithEvents cmdSendMsg As System.Windows.Forms.Button
End Class
