<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenApp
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmbConnectServer As System.Windows.Forms.Button
	Public WithEvents OpenApp As System.Windows.Forms.Button
	Public WithEvents ComboApps As System.Windows.Forms.ComboBox
	Public WithEvents comboServers As System.Windows.Forms.ComboBox
	Public WithEvents cmbclose As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblCluster As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmbConnectServer = New System.Windows.Forms.Button
		Me.OpenApp = New System.Windows.Forms.Button
		Me.ComboApps = New System.Windows.Forms.ComboBox
		Me.comboServers = New System.Windows.Forms.ComboBox
		Me.cmbclose = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblCluster = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'cmbConnectServer
		'
		Me.cmbConnectServer.BackColor = System.Drawing.SystemColors.Control
		Me.cmbConnectServer.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbConnectServer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbConnectServer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbConnectServer.Location = New System.Drawing.Point(8, 72)
		Me.cmbConnectServer.Name = "cmbConnectServer"
		Me.cmbConnectServer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbConnectServer.Size = New System.Drawing.Size(97, 25)
		Me.cmbConnectServer.TabIndex = 1
		Me.cmbConnectServer.Text = "Connect"
		Me.cmbConnectServer.UseVisualStyleBackColor = False
		'
		'OpenApp
		'
		Me.OpenApp.BackColor = System.Drawing.SystemColors.Control
		Me.OpenApp.Cursor = System.Windows.Forms.Cursors.Default
		Me.OpenApp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OpenApp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OpenApp.Location = New System.Drawing.Point(8, 184)
		Me.OpenApp.Name = "OpenApp"
		Me.OpenApp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OpenApp.Size = New System.Drawing.Size(97, 25)
		Me.OpenApp.TabIndex = 3
		Me.OpenApp.Text = "Open Application"
		Me.OpenApp.UseVisualStyleBackColor = False
		'
		'ComboApps
		'
		Me.ComboApps.BackColor = System.Drawing.SystemColors.Window
		Me.ComboApps.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboApps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboApps.Enabled = False
		Me.ComboApps.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboApps.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboApps.Location = New System.Drawing.Point(8, 150)
		Me.ComboApps.Name = "ComboApps"
		Me.ComboApps.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboApps.Size = New System.Drawing.Size(105, 22)
		Me.ComboApps.Sorted = True
		Me.ComboApps.TabIndex = 2
		'
		'comboServers
		'
		Me.comboServers.BackColor = System.Drawing.SystemColors.Window
		Me.comboServers.Cursor = System.Windows.Forms.Cursors.Default
		Me.comboServers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.comboServers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.comboServers.ForeColor = System.Drawing.SystemColors.WindowText
		Me.comboServers.Location = New System.Drawing.Point(8, 40)
		Me.comboServers.Name = "comboServers"
		Me.comboServers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comboServers.Size = New System.Drawing.Size(105, 22)
		Me.comboServers.Sorted = True
		Me.comboServers.TabIndex = 0
		'
		'cmbclose
		'
		Me.cmbclose.BackColor = System.Drawing.SystemColors.Control
		Me.cmbclose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmbclose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbclose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbclose.Location = New System.Drawing.Point(120, 184)
		Me.cmbclose.Name = "cmbclose"
		Me.cmbclose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbclose.Size = New System.Drawing.Size(97, 25)
		Me.cmbclose.TabIndex = 4
		Me.cmbclose.Text = "Exit"
		Me.cmbclose.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 128)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(105, 17)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Application"
		'
		'lblCluster
		'
		Me.lblCluster.BackColor = System.Drawing.SystemColors.Control
		Me.lblCluster.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCluster.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCluster.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCluster.Location = New System.Drawing.Point(8, 23)
		Me.lblCluster.Name = "lblCluster"
		Me.lblCluster.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCluster.Size = New System.Drawing.Size(105, 17)
		Me.lblCluster.TabIndex = 6
		Me.lblCluster.Text = "Cluster"
		'
		'frmOpenApp
		'
		Me.AcceptButton = Me.cmbConnectServer
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmbclose
		Me.ClientSize = New System.Drawing.Size(246, 227)
		Me.Controls.Add(Me.cmbConnectServer)
		Me.Controls.Add(Me.OpenApp)
		Me.Controls.Add(Me.ComboApps)
		Me.Controls.Add(Me.comboServers)
		Me.Controls.Add(Me.cmbclose)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblCluster)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmOpenApp"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Open Application"
		Me.ResumeLayout(False)

	End Sub
End Class
