Imports System.IO
Imports System.Windows.Forms
Imports HSVSTARSCHEMAACMLib
Imports PovControl
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The progress window is shown modally, so each test arms Ui.WhenShown before it clicks Extract.
''' The armed action then runs from a timer on the same thread while PerformClick is still blocked,
''' and the click returns only once the window has closed.
''' </summary>
Public Class PovControlTests
    Implements IDisposable

    Private ReadOnly sFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly sStartFolder As String = Environment.CurrentDirectory
    Private ReadOnly oMain As frmMain = PovControl.My.Forms.frmMain

    Public Sub New()
        Directory.CreateDirectory(sFolder)
        ' The extract's file is written to the current folder.
        Environment.CurrentDirectory = sFolder
        ' The form is shown before its fields are filled, and each test clicks Extract on this
        ' shown default instance.
        oMain.Show()
        oMain.txtCluster.Text = "Cluster1"
        oMain.txtApplication.Text = "Comma"
        oMain.txtUser.Text = "admin"
        oMain.txtPassword.Text = "password"
        oMain.txtDSN.Text = "Star"
        oMain.txtPrefix.Text = "PC"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        oMain.Close()
        Environment.CurrentDirectory = sStartFolder
    End Sub

    ''' <summary>
    ''' Gives the form only when it is a progress window whose task label starts with sTask, and
    ''' Nothing otherwise, so it works as a WhenShown predicate.
    ''' </summary>
    Private Shared Function ProgressAt(ByVal oForm As Form, ByVal sTask As String) As frmProgress
        Dim oProgress As frmProgress = TryCast(oForm, frmProgress)
        If oProgress IsNot Nothing AndAlso oProgress.lblTask.Text.StartsWith(sTask) Then Return oProgress
        Return Nothing
    End Function

    <Fact>
    Public Sub ExtractShowsItsProgressToTheEnd()
        Dim sSeen As New List(Of String)
        Dim sEnd() As String = Nothing
        Ui.WhenShown(
            Function(f)
                Dim oProgress As frmProgress = TryCast(f, frmProgress)
                If oProgress Is Nothing Then Return False
                Dim sNow As String = oProgress.lblTask.Text & oProgress.lblCurRecord.Text & "/" & oProgress.lblTotalRecords.Text & " " & oProgress.wndProgress.Value
                ' The predicate runs on every tick, so it doubles as a sampler. A state is
                ' recorded only when the task label is set and the state differs from the last one
                ' recorded. An example state is "Exporting Data... 4/ 13 4".
                If oProgress.lblTask.Text <> "" AndAlso sSeen.LastOrDefault() <> sNow Then sSeen.Add(sNow)
                ' Returning True stops the timer and hands the finished window to the action.
                Return oProgress.lblTask.Text = "Export Complete."
            End Function,
            Sub(f)
                Dim oProgress As frmProgress = CType(f, frmProgress)
                sEnd = {oProgress.cmdClose.Text, oProgress.lblCurRecord.Text, oProgress.lblTotalRecords.Text}
                oProgress.cmdClose.PerformClick()
                ' Visibility is read after Close is clicked, so "False" shows that the window went
                ' away.
                sEnd = sEnd.Concat({oProgress.Visible.ToString()}).ToArray()
            End Sub)
        oMain.cmdExtract.PerformClick()

        Assert.Equal({"Initializing... 0/ 13 0", "Waiting to be queued... 0/ 13 0", "Task is queued... 0/ 13 0",
                      "Exporting Metadata... 0/ 13 0", "Exporting Data... 0/ 13 0", "Exporting Data... 4/ 13 4",
                      "Exporting Data... 8/ 13 8", "Exporting Data... 12/ 13 12", "Export Complete. 13/ 13 13"},
                     sSeen)
        Assert.Equal({"Close", " 13", " 13", "False"}, sEnd)
        ' The file holds one line per record, matching the total of 13.
        Assert.Equal(13, File.ReadAllLines("Star_PC.txt").Length)
    End Sub

    <Fact>
    Public Sub CancelAsksAndStopsTheExtractOnlyOnYes()
        Dim sShown As New List(Of String)
        Dim bGoingAfterNo As Boolean
        Dim bVisibleAfterYes As Boolean = True
        Ui.WhenShown(
            Function(f) ProgressAt(f, "Exporting Metadata...") IsNot Nothing,
            Sub(f)
                Dim oProgress As frmProgress = CType(f, frmProgress)
                ' The answer is armed before the click because the confirmation box is modal:
                ' PerformClick returns only once the timer has answered it.
                Ui.AnswerMessageBox(DialogResult.No, sShown)
                oProgress.cmdClose.PerformClick()
                ' After No, the window must stay up with its poll timer still running.
                bGoingAfterNo = oProgress.Visible AndAlso oProgress.Timer1.Enabled
                Ui.AnswerMessageBox(DialogResult.Yes, sShown)
                oProgress.cmdClose.PerformClick()
                bVisibleAfterYes = oProgress.Visible OrElse oProgress.Timer1.Enabled
            End Sub)
        oMain.cmdExtract.PerformClick()

        Assert.Equal({"Are you sure that you want to cancel the processing?", "Are you sure that you want to cancel the processing?"}, sShown)
        Assert.True(bGoingAfterNo)
        Assert.False(bVisibleAfterYes)
        Dim nStatus As Integer, dTotal As Double, dCurrent As Double, bRunning As Boolean = True, nError As Integer
        ' The task is queried directly on the main form's star schema object: Yes must have
        ' cancelled the task and stopped it running.
        oMain.oStarSchema.GetAsynchronousTaskStatus(nStatus, dTotal, dCurrent, bRunning, nError)
        Assert.Equal(EA_TASK_STATUS_FLAGS.STF_TASK_CANCELED, CType(nStatus, EA_TASK_STATUS_FLAGS))
        Assert.False(bRunning)
    End Sub

    <Fact>
    Public Sub AnExtractThatEndsWithErrorsShowsTheErrorNumber()
        Dim sEnd As String = Nothing
        ' A normal extract runs first, so that oMain.oStarSchema holds the object that the next
        ' call reuses.
        Ui.WhenShown(Function(f) ProgressAt(f, "Export Complete.") IsNot Nothing, Sub(f) CType(f, frmProgress).cmdClose.PerformClick())
        oMain.cmdExtract.PerformClick()

        ' The same star schema object, now extracting a scenario that the application lacks: no
        ' records, so every poll reports a total of zero.
        oMain.oStarSchema.CreateStarSchema("Star", "PC", 0, 0, True, {"Forecast"}, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        Dim oProgress As New frmProgress
        ' Ends at the task's end, or at the first error box (answered, then the window closed).
        Ui.WhenShown(
            Function(f) ProgressAt(f, "Export Completed") IsNot Nothing OrElse Ui.IsMessageBox(f),
            Sub(f)
                ' Reads the labels from oProgress itself, because f may be the message box.
                sEnd = oProgress.lblTask.Text & " " & oProgress.cmdClose.Text
                ' Stops polling so that no further status changes the label once the window is
                ' about to close.
                oProgress.Timer1.Enabled = False
                If f Is oProgress Then
                    oProgress.Close()
                Else
                    Ui.AnswerBox(f, DialogResult.OK, New List(Of String))
                    ' Once the box has closed, the progress window is the form that fits and gets
                    ' closed, which lets ShowDialog return.
                    Ui.WhenShown(Function(g) g Is oProgress, Sub(g) g.Close())
                End If
            End Sub)
        oProgress.ShowDialog()

        ' The window reports the error number, and its button reads Close.
        Assert.Equal("Export Completed with Errors. Error number: -2147467259 Close", sEnd)
    End Sub

End Class
