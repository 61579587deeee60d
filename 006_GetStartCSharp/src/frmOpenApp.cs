/*
 * Lets the user pick a cluster and an application, then opens that application and moves on to the
 * data form. Load fills the cluster list, and picking a cluster fills the application list through
 * SelectedIndexChanged. Each handler makes a new Samples, which works because the session and
 * member ids live in static fields.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace GetStart_C_Sharp
{
    public partial class frmOpenApp : Form
    {
        public frmOpenApp()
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
            
            Samples oApp = new Samples();
            // openApp must run first, because getMembersFromFile resolves member labels through
            // the session that openApp stores.
            oApp.openApp(comboClusters.Text, comboApps.Text);
            oApp.getMembersFromFile();

            this.Cursor = Cursors.Default;
            this.Hide();

            frmData frmData = new frmData();
            frmData.ShowDialog();
            // Runs after frmData closes, ending this dialog too.
            Close();
        }

        private void frmOpenApp_Load(object sender, EventArgs e)
        {
            //get cluster names
            Samples oApp = new Samples();

            object vClusterNames = oApp.getClusterNames();

            //load clusters into combo box
            Array vIds = (Array)vClusterNames;
            for (int i = vIds.GetLowerBound(0); i <= vIds.GetUpperBound(0); i++)
            {
                String sDst = vIds.GetValue(i).ToString();
                // Sorted is set in the designer, so each name is placed in alphabetical order.
                // Assigning Text afterwards selects the matching item and raises
                // SelectedIndexChanged, which loads that cluster's applications.
                comboClusters.Items.Add(sDst);
            }
            //append first item to combo box
            comboClusters.Text = comboClusters.Items[0].ToString();

            //enable the button that will present applications
            comboApps.Enabled = true;

        }

        private void comboClusters_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;

            Samples oApp = new Samples();
            object vDataSourcesNamesLong = oApp.getAppNames(comboClusters.Text);
            Array vIds = (Array)vDataSourcesNamesLong;
            // Cleared each time, so switching clusters does not mix application lists.
            comboApps.Items.Clear();

            for (int i = vIds.GetLowerBound(0); i <= vIds.GetUpperBound(0); i++)
            {
                String sDst = vIds.GetValue(i).ToString();
                comboApps.Items.Add(sDst);
            }

            // A cluster with no applications leaves the list empty.
            if (comboApps.Items.Count > 0)
                comboApps.Text = comboApps.Items[0].ToString();
    
            this.Cursor = Cursors.Default;

        }

        private void comboBoxApps_SelectedIndexChanged(object sender, EventArgs e)
        {

        }
    }
}
