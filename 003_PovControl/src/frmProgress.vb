Option Strict Off
Option Explicit On
Friend Class frmProgress
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' True from Load until a completed or cancelled status is polled; decides whether the button
	''' cancels or closes.
	''' </summary>
	Private g_bStillRunning As Boolean
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		On Error GoTo PROC_ERR
		
		If g_bStillRunning Then
			' Ask if they really want to cancel the export
			If MsgBox("Are you sure that you want to cancel the processing?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				' The timer is stopped after this, so the window reads no further status once
				' cancel is asked.
				frmMain.oStarSchema.QuitAsynchronousTask()
				
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				
				' Disable the timer
				Timer1.Enabled = False
				
				' Hide this dialog
				Me.Hide()
			End If
		Else
			Me.Hide()
		End If
		Exit Sub
		
PROC_ERR: 
		MsgBox("An error occurred while trying to quit the asynchronous task!" & vbCrLf & vbCrLf & "Error: " & Err.Description & vbCrLf & "Number: " & Err.Number)
		Exit Sub
	End Sub
	
	Private Sub frmProgress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo PROC_ERR
		
		' Mark that the export is running
		g_bStillRunning = True
		
		' If we get here, then we should still have a reference to IHsvStarSchemaACM; test this
		If frmMain.oStarSchema Is Nothing Then
			' The designer enables the timer; with no task to poll it is stopped.
			Timer1.Enabled = False
			Err.Raise(Number:=100, Description:="IHsvStarSchemaACM object reference lost!")
		Else
			' This poll interval replaces the 1000 ms set in the designer.
			Timer1.Interval = 500
			Timer1.Enabled = True
		End If
		Exit Sub
		
PROC_ERR: 
		' Reset the mouse to default
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox("An error occurred while trying to initialize the progress window!" & vbCrLf & vbCrLf & "Error: " & Err.Description & vbCrLf & "Number: " & Err.Number)
		
		Exit Sub
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		On Error GoTo PROC_ERR
		
		Dim nResults As Integer
		Dim nCurRecord As Double
		Dim nTotalRecords As Double
		Dim bInProgress As Boolean
		Dim nLastStarError As Integer
		Dim erMessage As String
		
		' The status call fills these variables by reference, and the total count comes before the
		' current one in its argument list.
		frmMain.oStarSchema.GetAsynchronousTaskStatus(nResults, nTotalRecords, nCurRecord, bInProgress, nLastStarError)
		
		wndProgress.Min = 0
		' Max is set before Value so that the current count is checked against this poll's range,
		' not the previous one. The bar's Max must exceed its Min, so a total of zero (a task not
		' yet counted) leaves it as it is.
		If nTotalRecords > 0 Then wndProgress.Max = nTotalRecords
		wndProgress.Value = nCurRecord
		
		'one of the following
		Select Case nResults
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_INITIALIZE
				lblTask.Text = "Initializing..."
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_ASYNCH_TASK_WAITING
				lblTask.Text = "Waiting to be queued..."
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_ASYNCH_TASK_QUEUED
				lblTask.Text = "Task is queued..."
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_EXPORT_METADATA
				lblTask.Text = "Exporting Metadata..."
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_EXPORT_DATA
				lblTask.Text = "Exporting Data..."
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_TASK_COMPLETED
				lblTask.Text = "Export Complete."
				' On completion the bar and the current-record label are forced to the total, so
				' the window ends at full count.
				wndProgress.Value = nTotalRecords
				' Clearing the flag turns the button into Close and makes the next click just hide
				' the window.
				g_bStillRunning = False
				Timer1.Enabled = False
				nCurRecord = nTotalRecords
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_TASK_COMPLETED_WITH_ERRORS
				lblTask.Text = "Export Completed with Errors. Error number: " & CStr(nLastStarError)
				wndProgress.Value = nTotalRecords
				g_bStillRunning = False
				Timer1.Enabled = False
				nCurRecord = nTotalRecords
			Case HSVSTARSCHEMAACMLib.EA_TASK_STATUS_FLAGS.STF_TASK_CANCELED
				lblTask.Text = "Export cancelled."
				g_bStillRunning = False
				Timer1.Enabled = False
			Case Else
				lblTask.Text = "Unknown Processing State."
		End Select
		
		' Str puts a leading space before non-negative numbers.
		lblTotalRecords.Text = Str(nTotalRecords)
		lblCurRecord.Text = Str(nCurRecord)
		If g_bStillRunning Then
			cmdClose.Text = "Cancel"
		Else
			cmdClose.Text = "Close"
		End If
		
		' Reset the mouse to default
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
		
PROC_ERR: 
		' Reset the mouse to default
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		erMessage = "An error occurred during the timer process!" & vbCrLf & vbCrLf & "Error: " & Err.Description & vbCrLf & "Number: " & Err.Number
		MsgBox(erMessage)
		
		Exit Sub
	End Sub
End Class
