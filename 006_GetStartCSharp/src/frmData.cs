using System;
using System.Windows.Forms;

namespace GetStart_C_Sharp
{
    public partial class frmData : Form
    {
        public frmData()
        {
            InitializeComponent();
        }

        private void frmData_Load(object sender, EventArgs e)
        {

        }

        private void cmbCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void cmbOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// The handler runs on both check and uncheck and does not test Checked, so switching type
        /// reloads the list through both handlers.
        /// </summary>
        private void optExpense_CheckedChanged(object sender, EventArgs e)
        {

            this.Cursor = Cursors.WaitCursor;


            // Cleared first so accounts and text from the other type do not remain.
            comboAccts.Items.Clear();
            txtGetData.Clear();

            //load all the expense accounts into the combo box.
            Samples oApp = new Samples();
            // 1 is the expense type code that GetAccountsToUse compares, and optIncome passes 0.
            string[] results = oApp.GetAccountsToUse(1);

            for (int i = results.GetLowerBound(0); i <= results.GetUpperBound(0); i++)
            {
                comboAccts.Items.Add(results[i]);
            }

            //append first item to combo box - this fires the select event for fist item in list
            if (comboAccts.Items.Count > 0)
                comboAccts.Text = comboAccts.Items[0].ToString();

            this.Cursor = Cursors.Default;

        }

        private void optIncome_CheckedChanged(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;


            comboAccts.Items.Clear();
            txtGetData.Clear();

            //load all the income accounts into the combox.
            Samples oApp = new Samples();
            string[] results = oApp.GetAccountsToUse(0);

            for (int i = results.GetLowerBound(0); i <= results.GetUpperBound(0); i++)
            {
                comboAccts.Items.Add(results[i]);
            }

            //append first item to combo box - this fires the select event for fist item in list
            if (comboAccts.Items.Count > 0)
                comboAccts.Text = comboAccts.Items[0].ToString();

            this.Cursor = Cursors.Default;
        }

        private void cmbGetData_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;

            //get selected member and grab value in txtGetData
            Samples oApp = new Samples();
            txtGetData.Text = oApp.GetCellData(comboAccts.Text);

            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Clearing keeps the shown text tied to the account currently selected.
        /// </summary>
        private void comboAccts_SelectedIndexChanged(object sender, EventArgs e)
        {
            txtGetData.Clear();
        }

        private void cmbSetData_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;

            //set value in txtSetData to cell.
            string sRetVal;
            Samples oApp = new Samples();
            // The input is trimmed before writing. The text box then shows the value read back
            // from the server.
            sRetVal = oApp.SetCellData(txtSetData.Text.Trim(), comboAccts.Text);

            txtGetData.Text = sRetVal;
            txtSetData.Clear();

            this.Cursor = Cursors.Default;
        }
    }
}
