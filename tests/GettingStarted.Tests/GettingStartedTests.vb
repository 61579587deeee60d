Imports System.Windows.Forms
Imports GettingStarted
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the GettingStarted forms against the stubbed server data by clicking buttons with
''' PerformClick and reading their controls. The tests share the My.Forms default instances, the
''' getStart globals and the in-memory ServerData cells, so parallel runs are turned off for the
''' assembly and each test closes the windows it leaves open.
''' </summary>
Public Class GettingStartedTests

    ''' <summary>
    ''' Sets the logon globals directly instead of going through frmLogon, as a successful OK would
    ''' (compare the first test); only the password changes between callers.
    ''' </summary>
    Private Shared Sub LogOn(ByVal sPassword As String)
        getStart.g_sDomain = ""
        getStart.g_sUser = "admin"
        getStart.g_sPassword = sPassword
    End Sub

    ''' <summary>
    ''' Open Application, connected to the first cluster, as the logon shows it.
    ''' </summary>
    Private Shared Function ConnectAs(ByVal sPassword As String) As frmOpenApp
        LogOn(sPassword)
        ConnectAs = GettingStarted.My.Forms.frmOpenApp
        ConnectAs.Show()
        ' Connecting fills the application list, so a caller can click OpenApp straight away and
        ' open the first application listed.
        ConnectAs.cmbConnectServer.PerformClick()
    End Function

    Private Shared Function OpenTheDataWindow() As frmData
        ConnectAs("password").OpenApp.PerformClick()
        Return GettingStarted.My.Forms.frmData
    End Function

    <Fact>
    Public Sub LogonOkKeepsTheLogonAndShowsOpenApplicationAndExitCloses()
        Dim oLogon As frmLogon = GettingStarted.My.Forms.frmLogon
        oLogon.Show()
        ' The spaces around the domain check that OK trims it: the globals get corp without them.
        oLogon.txtDomain.Text = " corp "
        oLogon.txtUserName.Text = "admin"
        oLogon.txtPassword.Text = "password"
        oLogon.cmbOK.PerformClick()

        Assert.Equal({"corp", "admin", "password"}, {getStart.g_sDomain, getStart.g_sUser, getStart.g_sPassword})
        ' OK hides the logon instead of closing it, so closing Open Application can still dispose
        ' it below.
        Assert.False(oLogon.Visible)
        Assert.True(GettingStarted.My.Forms.frmOpenApp.Visible)
        ' Closing Open Application (as by its title bar) closes the hidden Logon, ending the program.
        GettingStarted.My.Forms.frmOpenApp.Close()
        Assert.True(oLogon.IsDisposed)

        ' Reading My.Forms.frmLogon after its instance was disposed gives a new form, so Cancel is
        ' tried on a fresh one.
        oLogon = GettingStarted.My.Forms.frmLogon
        oLogon.Show()
        oLogon.cmbCancel.PerformClick()
        Assert.True(oLogon.IsDisposed)
    End Sub

    <Fact>
    Public Sub OpenApplicationListsClustersAndApplicationsAndOpensTheDataWindow()
        LogOn("password")
        Dim oOpenApp As frmOpenApp = GettingStarted.My.Forms.frmOpenApp
        oOpenApp.Show()
        Assert.Equal({"Cluster1", "Cluster2", "Cluster3"}, oOpenApp.comboServers.Items.Cast(Of String)())
        Assert.Equal("Cluster1", oOpenApp.comboServers.Text)

        oOpenApp.cmbConnectServer.PerformClick()
        Assert.Equal({"Comma", "Sample"}, oOpenApp.ComboApps.Items.Cast(Of String)())

        ' A cluster with no applications empties the list, with no error box (one would be
        ' answered); connecting back lists each application once.
        Dim sShown As New List(Of String)
        Dim bDone As Boolean
        ' While bDone is False, any message box is answered with OK and its text is kept in
        ' sShown; once bDone is set, the handler matches any form but does nothing.
        Ui.WhenShown(Function(f) bDone OrElse Ui.IsMessageBox(f),
            Sub(f)
                If Not bDone Then Ui.AnswerBox(f, DialogResult.OK, sShown)
            End Sub)
        oOpenApp.comboServers.SelectedItem = "Cluster3"
        oOpenApp.cmbConnectServer.PerformClick()
        bDone = True
        Assert.Empty(oOpenApp.ComboApps.Items)
        Assert.Empty(sShown)
        oOpenApp.comboServers.SelectedItem = "Cluster1"
        oOpenApp.cmbConnectServer.PerformClick()
        Assert.Equal({"Comma", "Sample"}, oOpenApp.ComboApps.Items.Cast(Of String)())
        Assert.Equal("Comma", oOpenApp.ComboApps.Text)

        oOpenApp.OpenApp.PerformClick()
        Assert.True(oOpenApp.IsDisposed)
        Assert.True(GettingStarted.My.Forms.frmData.Visible)
        Assert.NotNull(getStart.g_cSession)
        GettingStarted.My.Forms.frmData.Close()
    End Sub

    <Fact>
    Public Sub AWrongPasswordShowsTheErrorAndGoesBackToLogon()
        Dim sShown As New List(Of String)
        Dim oOpenApp As frmOpenApp = ConnectAs("wrong")

        ' The answer is arranged before the click because the error box is modal, and the click
        ' would not return until the box is closed.
        Ui.AnswerMessageBox(DialogResult.OK, sShown)
        oOpenApp.OpenApp.PerformClick()

        Assert.StartsWith("An error occurred while connecting to the application.", sShown.Single())
        ' 80004005 is E_FAIL, the code ServerData.Fail gives the COMException that
        ' HsxClient.OpenApplication raises when the password differs from the one stored for the
        ' user.
        Assert.EndsWith("Error number: 80004005", sShown.Single())
        Assert.True(oOpenApp.IsDisposed)
        Assert.Null(getStart.g_cSession)
        Assert.True(GettingStarted.My.Forms.frmLogon.Visible)
        GettingStarted.My.Forms.frmLogon.Close()
    End Sub

    <Fact>
    Public Sub DataListsEligibleAccountsAndGetsAndSetsACell()
        Dim sShown As New List(Of String)
        Dim oData As frmData = OpenTheDataWindow()

        oData.optExpense.Checked = True
        Assert.Equal({"Salaries", "Rent"}, oData.ComboAccts.Items.Cast(Of String)())
        oData.optIncome.Checked = True
        Assert.Equal({"Sales", "OtherIncome"}, oData.ComboAccts.Items.Cast(Of String)())
        Assert.Equal("Sales", oData.ComboAccts.Text)

        oData.cmbGetData.PerformClick()
        ' A value read back carries a leading space, as in the later read, while right after a set
        ' the label holds the text as typed.
        Assert.Equal(" 12500", oData.lblGetData.Text)

        oData.ComboAccts.SelectedItem = "OtherIncome"
        oData.txtSetData.Text = "950.5"
        ' The written value lives only in ServerData.Cells, which the stub loads once per process,
        ' so any later test in the same run that reads this cell sees 950.5.
        oData.cmbSetData.PerformClick()
        Assert.Equal("950.5", oData.lblGetData.Text)
        Assert.Equal("", oData.txtSetData.Text)

        ' A value that is not a number is refused and writes nothing.
        oData.txtSetData.Text = "n/a"
        Ui.AnswerMessageBox(DialogResult.OK, sShown)
        oData.cmbSetData.PerformClick()
        Assert.StartsWith("An error occurred while attempting to set data.", sShown.Single())
        oData.cmbGetData.PerformClick()
        Assert.Equal(" 950.5", oData.lblGetData.Text)
        oData.Close()
    End Sub

    <Fact>
    Public Sub AccountFilterSkipsAccountsNotValidForTheCustomMembers()
        Dim oData As frmData = OpenTheDataWindow()

        ' Royalties is valid for Custom1 Golf (id 1) alone, so only then is it listed.
        Assert.DoesNotContain("Royalties", oData.GetAccountsToUse(0, 0, 0, 0, 0))
        ' The first argument is the account type and the other four are Custom1 to Custom4 member
        ' ids; in the stub, an account's line in the data file lists the custom labels it accepts,
        ' or * for all of them.
        Assert.Equal({"Sales", "OtherIncome", "Royalties"}, oData.GetAccountsToUse(0, 1, 0, 0, 0))
        ' An account type that no eligible account has gives no list at all.
        Assert.Null(oData.GetAccountsToUse(3, 0, 0, 0, 0))
        oData.Close()
    End Sub

    <Fact>
    Public Sub MemberLabelsComeFromMembersTxtByDimensionName()
        GettingStarted.My.Forms.frmData.GetMemberLabels()
        Assert.Equal("Actual", getStart.tMemLabels.sScenario)
        Assert.Equal("<Entity Currency>", getStart.tMemLabels.sValue)
        Assert.Equal("[ICP None]", getStart.tMemLabels.sIcp)
        Assert.Equal("Group", getStart.tMemLabels.sParent)
    End Sub

End Class
