/*
 * Drives the sample program's dialogs (logon, open application and data) through Ui's name lookups
 * and timers, then checks what the Samples session returns. xUnit builds a new instance per test,
 * so each test gets a fresh members.txt beside the executable from the constructor and loses it in
 * Dispose. The tests rely on Samples keeping its session across instances: the constructor taking
 * user and password runs first, then openApp, then getMembersFromFile, and a later new Samples()
 * reads data from that session.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace GetStart_C_Sharp.Tests
{
    public class GetStartTests : IDisposable
    {
        // getMembersFromFile reads members.txt from the folder of the process's executable, which
        // is the test host's here, so the program's copy is put there for each test.
        static readonly string MembersFile = Path.Combine(Application.StartupPath, "members.txt");

        public GetStartTests()
        {
            // BaseDirectory is the test build's folder; overwrite is true so a copy left by an
            // earlier test does not make File.Copy throw.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "members.txt"), MembersFile, true);
        }

        public void Dispose()
        {
            File.Delete(MembersFile);
        }

        /// <summary>
        /// Opens the session the data tests need in the order the dialogs would: credentials, then
        /// Cluster1 and Comma, then members from the file the constructor copied.
        /// </summary>
        static void OpenSampleApplication()
        {
            new Samples("", "admin", "password");
            Samples oApp = new Samples();
            oApp.openApp("Cluster1", "Comma");
            oApp.getMembersFromFile();
        }

        [Fact]
        public void LogonOkOpensOpenApplicationAndCancelCloses()
        {
            string[] clusters = null;
            frmLogon logon = new frmLogon();
            logon.Show();
            Ui.Find<TextBox>(logon, "txtUser").Text = "admin";
            Ui.Find<TextBox>(logon, "txtPassword").Text = "password";
            // The handler is registered before cmbOk is clicked because the open-application
            // dialog comes up modally from that click, and the click returns only after Cancel
            // closes it, so clusters is filled by the time the asserts run.
            Ui.WhenShown<frmOpenApp>(f =>
            {
                clusters = Ui.Find<ComboBox>(f, "comboClusters").Items.Cast<string>().ToArray();
                Ui.Find<Button>(f, "cmbCancel").PerformClick();
            });
            Ui.Find<Button>(logon, "cmbOk").PerformClick();

            Assert.Equal(new[] { "Cluster1", "Cluster2", "Cluster3" }, clusters);
            // OK has closed the logon form, seen through IsDisposed.
            Assert.True(logon.IsDisposed);

            // A second logon form checks that Cancel also closes the form.
            logon = new frmLogon();
            logon.Show();
            Ui.Find<Button>(logon, "cmbCancel").PerformClick();
            Assert.True(logon.IsDisposed);
        }

        [Fact]
        public void OpenApplicationOpensTheChosenApplicationAndTheDataDialog()
        {
            new Samples("", "admin", "password");
            bool dataShown = false;
            frmOpenApp openApp = new frmOpenApp();
            openApp.Show();
            ComboBox clusters = Ui.Find<ComboBox>(openApp, "comboClusters");
            ComboBox apps = Ui.Find<ComboBox>(openApp, "comboApps");
            Assert.Equal(new[] { "Comma", "Sample" }, apps.Items.Cast<string>());
            // Changing the cluster refills the application list: Cluster1 gave Comma and Sample,
            // Cluster2 gives only Demo.
            clusters.SelectedItem = "Cluster2";
            Assert.Equal(new[] { "Demo" }, apps.Items.Cast<string>());
            // A cluster with no applications: an empty list, and the cursor back to default.
            clusters.SelectedItem = "Cluster3";
            Assert.Empty(apps.Items);
            Assert.Equal(Cursors.Default, openApp.Cursor);

            clusters.SelectedItem = "Cluster1";
            apps.Text = "Comma";
            Ui.WhenShown<frmData>(f =>
            {
                dataShown = true;
                Ui.Find<Button>(f, "cmbOK").PerformClick();
            });
            // Comma was chosen under Cluster1, so OK opens that application and then shows the
            // data dialog, which the timer closes with its own OK.
            Ui.Find<Button>(openApp, "cmbOk").PerformClick();

            Assert.True(dataShown);
            Assert.True(openApp.IsDisposed);
            // The session is open on the members that members.txt names.
            Assert.Equal("Includes the January promotion", new Samples().GetCellData("Sales"));
        }

        [Fact]
        public void DataListsAccountsOfATypeAndGetsAndSetsCellText()
        {
            OpenSampleApplication();
            frmData data = new frmData();
            data.Show();
            ComboBox accounts = Ui.Find<ComboBox>(data, "comboAccts");

            // Choosing an account type refills comboAccts: Expense gives Rent and Salaries, Income
            // gives three accounts.
            Ui.Find<RadioButton>(data, "optExpense").Checked = true;
            Assert.Equal(new[] { "Rent", "Salaries" }, accounts.Items.Cast<string>());
            Ui.Find<RadioButton>(data, "optIncome").Checked = true;
            Assert.Equal(new[] { "GrossMargin", "OtherIncome", "Sales" }, accounts.Items.Cast<string>());

            accounts.SelectedItem = "OtherIncome";
            // The spaces around the text are deliberate; the text read back after setting comes
            // without them.
            Ui.Find<TextBox>(data, "txtSetData").Text = " Second quarter estimate ";
            Ui.Find<Button>(data, "cmbSetData").PerformClick();
            Assert.Equal("Second quarter estimate", Ui.Find<TextBox>(data, "txtGetData").Text);

            accounts.SelectedItem = "Sales";
            // Sales is read from the data the opened session already holds, not from anything set
            // in this test.
            Ui.Find<Button>(data, "cmbGetData").PerformClick();
            Assert.Equal("Includes the January promotion", Ui.Find<TextBox>(data, "txtGetData").Text);

            Ui.Find<Button>(data, "cmbOK").PerformClick();
            Assert.True(data.IsDisposed);
        }

        [Fact]
        public void AccountFilterFollowsTheCustomMembersOfThePointOfView()
        {
            OpenSampleApplication();
            Samples oApp = new Samples();
            // With Custom1 at its default id 0, Royalties is not among the accounts offered.
            Assert.DoesNotContain("Royalties", oApp.GetAccountsToUse(0));

            // Royalties is valid for Custom1 Golf (id 1) only.
            Samples._nCustom1 = 1;
            Assert.Contains("Royalties", oApp.GetAccountsToUse(0));
            // _nCustom1 is static and tests run one at a time, so it is set back to 0 for the
            // tests that follow.
            Samples._nCustom1 = 0;
        }
    }
}
