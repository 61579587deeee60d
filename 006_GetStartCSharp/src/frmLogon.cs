/*
 * Collects domain, user name and password, stores them through the Samples constructor in static
 * fields, then opens the application-selection dialog modally.
 */
using System;
using System.Windows.Forms;

namespace GetStart_C_Sharp
{
    public partial class frmLogon : Form
    {
        public frmLogon()
        {
            InitializeComponent();
        }

        private void cmbCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void cmbOk_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;

            // The instance itself is discarded; the trimmed values stay in static fields for the
            // later openApp call.
            Samples oApp = new Samples(txtDomain.Text.Trim(), txtUser.Text.Trim(), txtPassword.Text.Trim());

            this.Cursor = Cursors.Default;
            this.Hide();
        
            frmOpenApp frmOpenApp = new frmOpenApp();
            frmOpenApp.ShowDialog();
            Close();
        }

        private void frmLogon_Load(object sender, EventArgs e)
        {

        }
    }
}
