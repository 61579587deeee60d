using System;
using System.Windows.Forms;

namespace GetStart_C_Sharp
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            // The logon form is the main form, so the process ends once it closes.
            Application.Run(new frmLogon());
        }
    }
}
