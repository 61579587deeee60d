' Startup logon dialog: OK stores the trimmed domain and user name plus the untrimmed password in
' shared globals, then opens the next form and hides itself; Cancel releases objects and closes.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmLogon
	Inherits System.Windows.Forms.Form
	
	Private Sub cmbCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCancel.Click
		DestroyObjects()
        Me.Close()
	End Sub
	
	Private Sub cmbOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOK.Click
		Dim sError As String
		
		On Error GoTo ErrTrap
		
		g_sDomain = Trim(txtDomain.Text)
		g_sUser = Trim(txtUserName.Text)
		g_sPassword = txtPassword.Text
		My.Forms.frmOpenApp.Show()
		' Hiding rather than closing keeps this startup form, and so the application message loop,
		' alive.
		Me.Hide()
		Exit Sub
		
ErrTrap: 
		sError = "An error occurred while specifying logon credentials" & vbCrLf & vbCrLf
		sError = sError & "Error number: " & Hex(Err.Number)
		
		MsgBox(sError)
    End Sub

    <System.STAThread()> _
    Public Shared Sub Main()
        Application.Run(My.Forms.frmLogon)
    End Sub
End Class
