Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents wndProgress As AxComctlLib.AxProgressBar
	Public WithEvents lblTotalRecords As System.Windows.Forms.Label
	Public WithEvents lblCurRecord As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblTask As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProgress))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.wndProgress = New AxComctlLib.AxProgressBar
		Me.lblTotalRecords = New System.Windows.Forms.Label
		Me.lblCurRecord = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblTask = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.wndProgress, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Text = "Form1"
		Me.ClientSize = New System.Drawing.Size(447, 215)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmProgress"
		Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdClose.Text = "Cancel"
		Me.cmdClose.Size = New System.Drawing.Size(105, 25)
		Me.cmdClose.Location = New System.Drawing.Point(176, 184)
		Me.cmdClose.TabIndex = 7
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = True
		Me.cmdClose.Enabled = True
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.TabStop = True
		Me.cmdClose.Name = "cmdClose"
		Me.Timer1.Interval = 1000
		Me.Timer1.Enabled = True
		wndProgress.OcxState = CType(resources.GetObject("wndProgress.OcxState"), System.Windows.Forms.AxHost.State)
		Me.wndProgress.Size = New System.Drawing.Size(377, 33)
		Me.wndProgress.Location = New System.Drawing.Point(32, 136)
		Me.wndProgress.TabIndex = 0
		Me.wndProgress.Name = "wndProgress"
		Me.lblTotalRecords.Size = New System.Drawing.Size(337, 17)
		Me.lblTotalRecords.Location = New System.Drawing.Point(104, 80)
		Me.lblTotalRecords.TabIndex = 6
		Me.lblTotalRecords.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalRecords.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblTotalRecords.BackColor = System.Drawing.SystemColors.Control
		Me.lblTotalRecords.Enabled = True
		Me.lblTotalRecords.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotalRecords.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalRecords.UseMnemonic = True
		Me.lblTotalRecords.Visible = True
		Me.lblTotalRecords.AutoSize = False
		Me.lblTotalRecords.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblTotalRecords.Name = "lblTotalRecords"
		Me.lblCurRecord.Size = New System.Drawing.Size(329, 17)
		Me.lblCurRecord.Location = New System.Drawing.Point(112, 48)
		Me.lblCurRecord.TabIndex = 5
		Me.lblCurRecord.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCurRecord.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblCurRecord.BackColor = System.Drawing.SystemColors.Control
		Me.lblCurRecord.Enabled = True
		Me.lblCurRecord.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCurRecord.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCurRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCurRecord.UseMnemonic = True
		Me.lblCurRecord.Visible = True
		Me.lblCurRecord.AutoSize = False
		Me.lblCurRecord.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblCurRecord.Name = "lblCurRecord"
		Me.Label3.Text = "Total Records:"
		Me.Label3.Size = New System.Drawing.Size(73, 17)
		Me.Label3.Location = New System.Drawing.Point(16, 80)
		Me.Label3.TabIndex = 4
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Enabled = True
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.UseMnemonic = True
		Me.Label3.Visible = True
		Me.Label3.AutoSize = False
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label3.Name = "Label3"
		Me.Label2.Text = "Current Record:"
		Me.Label2.Size = New System.Drawing.Size(81, 17)
		Me.Label2.Location = New System.Drawing.Point(16, 48)
		Me.Label2.TabIndex = 3
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.lblTask.Size = New System.Drawing.Size(289, 17)
		Me.lblTask.Location = New System.Drawing.Point(120, 8)
		Me.lblTask.TabIndex = 2
		Me.lblTask.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTask.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblTask.BackColor = System.Drawing.SystemColors.Control
		Me.lblTask.Enabled = True
		Me.lblTask.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTask.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTask.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTask.UseMnemonic = True
		Me.lblTask.Visible = True
		Me.lblTask.AutoSize = False
		Me.lblTask.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblTask.Name = "lblTask"
		Me.Label1.Text = "Current Task:"
		Me.Label1.Size = New System.Drawing.Size(73, 17)
		Me.Label1.Location = New System.Drawing.Point(24, 8)
		Me.Label1.TabIndex = 1
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(cmdClose)
		Me.Controls.Add(wndProgress)
		Me.Controls.Add(lblTotalRecords)
		Me.Controls.Add(lblCurRecord)
		Me.Controls.Add(Label3)
		Me.Controls.Add(Label2)
		Me.Controls.Add(lblTask)
		Me.Controls.Add(Label1)
		CType(Me.wndProgress, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
