Option Strict Off
Option Explicit On
Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The running extract, which frmProgress polls through this form's default instance.
	''' </summary>
	Public oStarSchema As HSVSTARSCHEMAACMLib.HsvStarSchemaACM
	
	Private WithEvents oProgress As frmProgress
	
	''' <summary>
	''' Opens the application and starts an extract of all of it, then shows its progress.
	''' </summary>
	Private Sub cmdExtract_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExtract.Click
		Dim cClient As HSXCLIENTLib.HsxClient
		Dim cServer As HSXSERVERLib.HsxServer
		Dim cSession As HSVSESSIONLib.HsvSession
		
		On Error GoTo PROC_ERR
		
		cClient = New HSXCLIENTLib.HsxClient
		cClient.SetLogonInfoSSO(Trim(txtDomain.Text), Trim(txtUser.Text), "", txtPassword.Text)
		cClient.OpenApplication(Trim(txtCluster.Text), "", Trim(txtApplication.Text), cServer, cSession)
		
		oStarSchema = cSession.CreateObject("HSVSTARSCHEMAACMLib.HsvStarSchemaACM")
		oStarSchema.SetSession(cSession)
		' Nothing for every member list extracts the whole application.
		oStarSchema.CreateStarSchema(Trim(txtDSN.Text), Trim(txtPrefix.Text), 0, 0, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
		
		' A new window each time, since its Load starts the polling.
		oProgress = New frmProgress
		oProgress.ShowDialog()
		Exit Sub
		
PROC_ERR: 
		MsgBox("An error occurred while trying to start the extract!" & vbCrLf & vbCrLf & "Error: " & Err.Description & vbCrLf & "Number: " & Err.Number)
	End Sub
	
	''' <summary>
	''' frmProgress hides itself when it is done; closing it then ends the dialog, which Mono
	''' doesn't do for a hidden one (it would leave this window disabled).
	''' </summary>
	Private Sub oProgress_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles oProgress.VisibleChanged
		If Not oProgress.Visible Then oProgress.Close()
	End Sub
	
	<System.STAThread()> _
	Public Shared Sub Main()
		Application.Run(My.Forms.frmMain)
	End Sub
End Class
