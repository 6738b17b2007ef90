Option Strict Off
Option Explicit On
Public Class AboutForm

	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	Private vVersion As Version
	Private vCopy As String
	Private vReg As String
	
	''' <summary>
	''' Reads both symbols each time the form loads, using the option paths shown.
	''' </summary>
	Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vCopy = XML.XMLRead("torlebex/options/symbols/copyright")
        vReg = XML.XMLRead("torlebex/options/symbols/registered")
    End Sub
	
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		Me.Close()
	End Sub
End Class
