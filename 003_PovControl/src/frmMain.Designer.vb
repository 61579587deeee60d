<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents txtCluster As System.Windows.Forms.TextBox
	Public WithEvents lblCluster As System.Windows.Forms.Label
	Public WithEvents txtApplication As System.Windows.Forms.TextBox
	Public WithEvents lblApplication As System.Windows.Forms.Label
	Public WithEvents txtDomain As System.Windows.Forms.TextBox
	Public WithEvents lblDomain As System.Windows.Forms.Label
	Public WithEvents txtUser As System.Windows.Forms.TextBox
	Public WithEvents lblUser As System.Windows.Forms.Label
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents lblPassword As System.Windows.Forms.Label
	Public WithEvents txtDSN As System.Windows.Forms.TextBox
	Public WithEvents lblDSN As System.Windows.Forms.Label
	Public WithEvents txtPrefix As System.Windows.Forms.TextBox
	Public WithEvents lblPrefix As System.Windows.Forms.Label
	Public WithEvents cmdExtract As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.txtCluster = New System.Windows.Forms.TextBox
		Me.lblCluster = New System.Windows.Forms.Label
		Me.txtApplication = New System.Windows.Forms.TextBox
		Me.lblApplication = New System.Windows.Forms.Label
		Me.txtDomain = New System.Windows.Forms.TextBox
		Me.lblDomain = New System.Windows.Forms.Label
		Me.txtUser = New System.Windows.Forms.TextBox
		Me.lblUser = New System.Windows.Forms.Label
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.lblPassword = New System.Windows.Forms.Label
		Me.txtDSN = New System.Windows.Forms.TextBox
		Me.lblDSN = New System.Windows.Forms.Label
		Me.txtPrefix = New System.Windows.Forms.TextBox
		Me.lblPrefix = New System.Windows.Forms.Label
		Me.cmdExtract = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblCluster
		'
		Me.lblCluster.Location = New System.Drawing.Point(8, 15)
		Me.lblCluster.Name = "lblCluster"
		Me.lblCluster.Size = New System.Drawing.Size(97, 17)
		Me.lblCluster.Text = "Cluster"
		'
		'txtCluster
		'
		Me.txtCluster.Location = New System.Drawing.Point(112, 12)
		Me.txtCluster.Name = "txtCluster"
		Me.txtCluster.Size = New System.Drawing.Size(121, 20)
		Me.txtCluster.TabIndex = 0
		'
		'lblApplication
		'
		Me.lblApplication.Location = New System.Drawing.Point(8, 43)
		Me.lblApplication.Name = "lblApplication"
		Me.lblApplication.Size = New System.Drawing.Size(97, 17)
		Me.lblApplication.Text = "Application"
		'
		'txtApplication
		'
		Me.txtApplication.Location = New System.Drawing.Point(112, 40)
		Me.txtApplication.Name = "txtApplication"
		Me.txtApplication.Size = New System.Drawing.Size(121, 20)
		Me.txtApplication.TabIndex = 1
		'
		'lblDomain
		'
		Me.lblDomain.Location = New System.Drawing.Point(8, 71)
		Me.lblDomain.Name = "lblDomain"
		Me.lblDomain.Size = New System.Drawing.Size(97, 17)
		Me.lblDomain.Text = "Domain"
		'
		'txtDomain
		'
		Me.txtDomain.Location = New System.Drawing.Point(112, 68)
		Me.txtDomain.Name = "txtDomain"
		Me.txtDomain.Size = New System.Drawing.Size(121, 20)
		Me.txtDomain.TabIndex = 2
		'
		'lblUser
		'
		Me.lblUser.Location = New System.Drawing.Point(8, 99)
		Me.lblUser.Name = "lblUser"
		Me.lblUser.Size = New System.Drawing.Size(97, 17)
		Me.lblUser.Text = "User"
		'
		'txtUser
		'
		Me.txtUser.Location = New System.Drawing.Point(112, 96)
		Me.txtUser.Name = "txtUser"
		Me.txtUser.Size = New System.Drawing.Size(121, 20)
		Me.txtUser.TabIndex = 3
		'
		'lblPassword
		'
		Me.lblPassword.Location = New System.Drawing.Point(8, 127)
		Me.lblPassword.Name = "lblPassword"
		Me.lblPassword.Size = New System.Drawing.Size(97, 17)
		Me.lblPassword.Text = "Password"
		'
		'txtPassword
		'
		Me.txtPassword.Location = New System.Drawing.Point(112, 124)
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.Size = New System.Drawing.Size(121, 20)
		Me.txtPassword.TabIndex = 4
		'
		'lblDSN
		'
		Me.lblDSN.Location = New System.Drawing.Point(8, 155)
		Me.lblDSN.Name = "lblDSN"
		Me.lblDSN.Size = New System.Drawing.Size(97, 17)
		Me.lblDSN.Text = "DSN"
		'
		'txtDSN
		'
		Me.txtDSN.Location = New System.Drawing.Point(112, 152)
		Me.txtDSN.Name = "txtDSN"
		Me.txtDSN.Size = New System.Drawing.Size(121, 20)
		Me.txtDSN.TabIndex = 5
		'
		'lblPrefix
		'
		Me.lblPrefix.Location = New System.Drawing.Point(8, 183)
		Me.lblPrefix.Name = "lblPrefix"
		Me.lblPrefix.Size = New System.Drawing.Size(97, 17)
		Me.lblPrefix.Text = "Table Prefix"
		'
		'txtPrefix
		'
		Me.txtPrefix.Location = New System.Drawing.Point(112, 180)
		Me.txtPrefix.Name = "txtPrefix"
		Me.txtPrefix.Size = New System.Drawing.Size(121, 20)
		Me.txtPrefix.TabIndex = 6
		'
		'cmdExtract
		'
		Me.cmdExtract.Location = New System.Drawing.Point(112, 212)
		Me.cmdExtract.Name = "cmdExtract"
		Me.cmdExtract.Size = New System.Drawing.Size(121, 25)
		Me.cmdExtract.TabIndex = 7
		Me.cmdExtract.Text = "Extract"
		'
		'frmMain
		'
		Me.AcceptButton = Me.cmdExtract
		Me.ClientSize = New System.Drawing.Size(245, 249)
		Me.Controls.Add(Me.lblCluster)
		Me.Controls.Add(Me.txtCluster)
		Me.Controls.Add(Me.lblApplication)
		Me.Controls.Add(Me.txtApplication)
		Me.Controls.Add(Me.lblDomain)
		Me.Controls.Add(Me.txtDomain)
		Me.Controls.Add(Me.lblUser)
		Me.Controls.Add(Me.txtUser)
		Me.Controls.Add(Me.lblPassword)
		Me.Controls.Add(Me.txtPassword)
		Me.Controls.Add(Me.lblDSN)
		Me.Controls.Add(Me.txtDSN)
		Me.Controls.Add(Me.lblPrefix)
		Me.Controls.Add(Me.txtPrefix)
		Me.Controls.Add(Me.cmdExtract)
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Extended Analytics Extract"
		Me.ResumeLayout(False)

	End Sub
End Class
