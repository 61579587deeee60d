' Lets the user pick a registered cluster and one of its applications, then opens that application
' into the shared session. Load creates the client and fills the cluster list. Connecting asks the
' client for that cluster's server and lists the server's data sources as applications. Opening
' logs on with the credentials held in getStart and opens the chosen application with that server
' object. The client and server are kept in fields across these handlers, and a failure shows a
' message with the error number in hex.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Friend Class frmOpenApp
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Created in Load; the other handlers depend on it.
	''' </summary>
	Dim cClient As HSXCLIENTLib.HsxClient
	''' <summary>
	''' Set by the connect handler and passed on to OpenApplication.
	''' </summary>
	Dim cServer As HSXSERVERLib.HsxServer
	Dim sAppName As String
	
	Private Sub cmbClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbclose.Click

		' Releases the shared session before dropping these references; End then stops the whole
		' program.
		DestroyObjects()
		cClient = Nothing
		cServer = Nothing
		Me.Close()
		End
	End Sub

	Private Sub cmbConnectServer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbConnectServer.Click
		On Error GoTo ErrHandler
		Dim sError As String
		Dim sDataSources As Object
		Dim sClusterDescs As Object
		Dim sEntityDetailDesc As Object
		Dim sEntityDimDesc As Object
		Dim Counter As Object
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		' Cleared first so IsArray below only sees what EnumDataSources gives back.
		sDataSources = Nothing
		sClusterDescs = Nothing
		sEntityDetailDesc = Nothing
		sEntityDimDesc = Nothing
		
		cServer = cClient.GetServerOnCluster(comboServers.Text)
		cServer.EnumDataSources(sClusterDescs, sDataSources, sEntityDetailDesc, sEntityDimDesc)
		' The list holds this cluster's applications alone; if no array comes back it stays empty.
		ComboApps.Items.Clear()
		If IsArray(sDataSources) Then
			' Bounds come from the array itself, so any base works.
			For Counter = LBound(sDataSources) To UBound(sDataSources)
				ComboApps.Items.Add(sDataSources(Counter))
			Next Counter
			' The list is sorted, so this selects the alphabetically first application, if any.
			If ComboApps.Items.Count > 0 Then ComboApps.Text = VB6.GetItemString(ComboApps, 0)
			ComboApps.Enabled = True
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
ErrHandler: 
		sError = "An error occurred while connecting to the cluster." & vbCrLf & vbCrLf
		' Hex gives the COM code, for example -2147467259 shows as 80004005.
		sError = sError & "Error number: " & Hex(Err.Number)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox(sError)
	End Sub

	''' <summary>
	''' Closed with neither Logon nor the data window shown (by its title bar), it closes the hidden
	''' Logon form as well, which ends the program.
	''' </summary>
	Private Sub frmOpenApp_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		If Not frmLogon.Visible And Not frmData.Visible Then frmLogon.Close()
	End Sub
	
	Private Sub frmOpenApp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrHandler
		Dim sError As String
		Dim sClusters As Object
		Dim Counter As Object
		cClient = New HSXCLIENTLib.HsxClient
		
		sClusters = cClient.EnumRegisteredClusterNames
		If IsArray(sClusters) Then
			For Counter = LBound(sClusters) To UBound(sClusters)
				comboServers.Items.Add(sClusters(Counter))
			Next Counter
			comboServers.Text = VB6.GetItemString(comboServers, 0)
		End If
		Exit Sub
		
' Without a cluster list the form can't continue, so the program ends after the message.
ErrHandler: 
		sError = "An error occurred while trying to get the cluster names." & vbCrLf & vbCrLf
		sError = sError & "Error number: " & Hex(Err.Number)
		MsgBox(sError)
		End
	End Sub

	Private Sub OpenApp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenApp.Click
		On Error GoTo ErrHandler
		
		Dim sError As String
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		sAppName = ComboApps.Text
		
		' Logs on with the domain, user and password held in getStart.
		cClient.SetLogonInfoSSO(g_sDomain, g_sUser, "", g_sPassword)
		
		cClient.OpenApplication(comboServers.Text, "Financial Management", ComboApps.Text, cServer, g_cSession)
		frmData.Show()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		' frmData is visible by now, so FormClosed leaves frmLogon open.
		Me.Close()
		Exit Sub
ErrHandler: 
		sError = "An error occurred while connecting to the application. Try entering logon credentials again." & vbCrLf & vbCrLf
		sError = sError & "Error number: " & Hex(Err.Number)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox(sError)
		' The session is dropped and the user goes back to Logon to enter credentials again.
		DestroyObjects()
		frmLogon.Show()
		Me.Close()
		
	End Sub
End Class
