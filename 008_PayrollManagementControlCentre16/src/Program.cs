/*
 * Starts the application. With arguments, the first two are passed as username and password to
 * fill the shared gdtUser table, and the main form opens only if that lookup returns true. With no
 * arguments the form opens directly, and exceptions are shown in a message box.
 */
using CALDATIX;
using System;
using System.Windows.Forms;

namespace PayrollManagementControlCentre1617
{
    static class Program
    {
        /// <summary>
        /// Filled by reference during startup; being public and static, it can be reached from
        /// anywhere in the assembly.
        /// </summary>
        public static BELNETIX.dstUser.tblUserDataTable gdtUser = new BELNETIX.dstUser.tblUserDataTable();

        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            bool blnResult = true;

            clsUser objUser = new clsUser();

            try
            {
                Application.EnableVisualStyles();
                Application.SetCompatibleTextRenderingDefault(false);


                if (args.Length > 0)
                {
                    //Get user information from main menu
                    blnResult = objUser.GetUserRowsByUsernameAndPassword(args[0], args[1], ref gdtUser);

                    if (blnResult)
                    {
                        Application.Run(new frmActivityManagement());
                    }
                    else
                    {
                        MessageBox.Show("Error reading Username and Password from the database." + args[0]);

                        // Terminate the application
                        Application.Exit();

                    }
                }
                else
                {
                    // gdtUser stays empty on this path.
                    Application.Run(new frmActivityManagement());
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message + " " + (args.Length > 0 ? args[0] : ""));
            }

        }
    }
}
