<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		InitializeComponent()
		AddHandler optIncome.CheckedChanged, AddressOf optIncome_CheckedChanged
		AddHandler optExpense.CheckedChanged, AddressOf optExpense_CheckedChanged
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
	Public WithEvents optIncome As System.Windows.Forms.RadioButton
	Public WithEvents optExpense As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtSetData As System.Windows.Forms.TextBox
	Public WithEvents cmbSetData As System.Windows.Forms.Button
	Public WithEvents cmbClose As System.Windows.Forms.Button
	Public WithEvents cmbGetData As System.Windows.Forms.Button
	Public WithEvents ComboAccts As System.Windows.Forms.ComboBox
	Public WithEvents lblGetData As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.optIncome = New System.Windows.Forms.RadioButton
		Me.optExpense = New System.Windows.Forms.RadioButton
		Me.txtSetData = New System.Windows.Forms.TextBox
		Me.cmbSetData = New System.Windows.Forms.Button
		Me.cmbClose = New System.Windows.Forms.Button
		Me.cmbGetData = New System.Windows.Forms.Button
		Me.ComboAccts = New System.Windows.Forms.ComboBox
		Me.lblGetData = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(optIncome)
		Me.Frame1.Controls.Add(optExpense)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 16)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(161, 49)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Account Type"
		'
		'optIncome
		'
		Me.optIncome.BackColor = System.Drawing.SystemColors.Control
		Me.optIncome.Cursor = System.Windows.Forms.Cursors.Default
		Me.optIncome.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optIncome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optIncome.Location = New System.Drawing.Point(72, 16)
		Me.optIncome.Name = "optIncome"
		Me.optIncome.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optIncome.Size = New System.Drawing.Size(73, 17)
		Me.optIncome.TabIndex = 7
		Me.optIncome.TabStop = True
		Me.optIncome.Text = "Revenue"
		Me.optIncome.UseVisualStyleBackColor = False
		'
		'optExpense
		'
		Me.optExpense.BackColor = System.Drawing.SystemColors.Control
		Me.optExpense.Cursor = System.Windows.Forms.Cursors.Default
		Me.optExpense.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optExpense.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optExpense.Location = New System.Drawing.Point(8, 16)
		Me.optExpense.Name = "optExpense"
		Me.optExpense.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optExpense.Size = New System.Drawing.Size(73, 17)
		Me.optExpense.TabIndex = 6
		Me.optExpense.TabStop = True
		Me.optExpense.Text = "Expense"
		Me.optExpense.UseVisualStyleBackColor = False
		'
		'txtSetData
		'
		Me.txtSetData.AcceptsReturn = True
		Me.txtSetData.BackColor = System.Drawing.SystemColors.Window
		Me.txtSetData.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSetData.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSetData.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSetData.Location = New System.Drawing.Point(128, 200)
		Me.txtSetData.MaxLength = 0
		Me.txtSetData.Name = "txtSetData"
		Me.txtSetData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSetData.Size = New System.Drawing.Size(97, 25)
		Me.txtSetData.TabIndex = 4
		'
		'cmbSetData
		'
		Me.cmbSetData.BackColor = System.Drawing.SystemColors.Control
		Me.cmbSetData.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbSetData.Enabled = False
		Me.cmbSetData.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbSetData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbSetData.Location = New System.Drawing.Point(8, 200)
		Me.cmbSetData.Name = "cmbSetData"
		Me.cmbSetData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbSetData.Size = New System.Drawing.Size(97, 25)
		Me.cmbSetData.TabIndex = 3
		Me.cmbSetData.Text = "Set Data"
		Me.cmbSetData.UseVisualStyleBackColor = False
		'
		'cmbClose
		'
		Me.cmbClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmbClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmbClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbClose.Location = New System.Drawing.Point(68, 264)
		Me.cmbClose.Name = "cmbClose"
		Me.cmbClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbClose.Size = New System.Drawing.Size(97, 25)
		Me.cmbClose.TabIndex = 2
		Me.cmbClose.Text = "Exit"
		Me.cmbClose.UseVisualStyleBackColor = False
		'
		'cmbGetData
		'
		Me.cmbGetData.BackColor = System.Drawing.SystemColors.Control
		Me.cmbGetData.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbGetData.Enabled = False
		Me.cmbGetData.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbGetData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbGetData.Location = New System.Drawing.Point(8, 144)
		Me.cmbGetData.Name = "cmbGetData"
		Me.cmbGetData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbGetData.Size = New System.Drawing.Size(97, 25)
		Me.cmbGetData.TabIndex = 1
		Me.cmbGetData.Text = "Get Data"
		Me.cmbGetData.UseVisualStyleBackColor = False
		'
		'ComboAccts
		'
		Me.ComboAccts.BackColor = System.Drawing.SystemColors.Window
		Me.ComboAccts.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboAccts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboAccts.Enabled = False
		Me.ComboAccts.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboAccts.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboAccts.Location = New System.Drawing.Point(8, 104)
		Me.ComboAccts.Name = "ComboAccts"
		Me.ComboAccts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboAccts.Size = New System.Drawing.Size(97, 22)
		Me.ComboAccts.TabIndex = 0
		'
		'lblGetData
		'
		Me.lblGetData.BackColor = System.Drawing.Color.White
		Me.lblGetData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblGetData.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGetData.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGetData.ForeColor = System.Drawing.SystemColors.GrayText
		Me.lblGetData.Location = New System.Drawing.Point(128, 144)
		Me.lblGetData.Name = "lblGetData"
		Me.lblGetData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGetData.Size = New System.Drawing.Size(97, 25)
		Me.lblGetData.TabIndex = 9
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 80)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(81, 17)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Account"
		'
		'frmData
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmbClose
		Me.ClientSize = New System.Drawing.Size(281, 314)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(txtSetData)
		Me.Controls.Add(cmbSetData)
		Me.Controls.Add(cmbClose)
		Me.Controls.Add(cmbGetData)
		Me.Controls.Add(ComboAccts)
		Me.Controls.Add(lblGetData)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmData"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Income and Expense Data"
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
