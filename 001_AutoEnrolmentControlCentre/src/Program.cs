/*
 * Starts the control centre, optionally logging a user in first from a command-line argument of
 * the form username,password. On success, the display name from the first matching user row is
 * stored globally and the main form runs. On failure, a message box is shown and the form never
 * starts. With no arguments, the main form runs without looking up a user. Any exception during
 * start-up is shown through clsMessage.
 */
using System;
using System.Linq;
using System.Windows.Forms;

using AutoEnrolmentControlCentre;
using BRASAVEL;
using DORVAVO;
using NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    static class Program
    {
        /// <summary>
        /// Public and static, so the rows filled by reference at login stay readable after Main
        /// hands over to the form.
        /// </summary>
        public static DORVAVO.Datasets.Standard.dstUser.tblUserDataTable gdtUser = new DORVAVO.Datasets.Standard.dstUser.tblUserDataTable();

        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            bool blnOperationOK = true;
            BRASAVEL.clsUser clsBLLUser = new BRASAVEL.clsUser();

            clsMessage Message = new clsMessage();

            try
            {
                // This must be called before any window is created, which is why it comes before
                // the login and Application.Run.
                Application.SetCompatibleTextRenderingDefault(false);

                if (args.Length > 0)
                {
                    // Slashes become spaces before splitting, so "jo/smith,pw" gives the username
                    // "jo smith". An argument without a comma has no second element, so the index
                    // throws into the catch below.
                    args[0] = args[0].Replace("/", " ");
                    string[] strLoginDetails = args[0].Split(',');
                    String strTempUsername = strLoginDetails[0];
                    String strPassword = strLoginDetails[1];
                    // With nothing after the comma, the password is read from standard input,
                    // where the payroll client writes it.
                    if (strPassword == "")
                    {
                        strPassword = Console.In.ReadLine() ?? "";
                    }
                    
                    blnOperationOK = clsBLLUser.GetUserRowsByUsernameAndPassword(strTempUsername, strPassword, ref gdtUser);

                    if (blnOperationOK)
                    {
                        // Relies on a true result meaning gdtUser holds at least one row; an empty
                        // table would throw here and be reported by the catch.
                        clsGlobal.strCurrentUserDisplayName = gdtUser[0].strDisplayName;
                        Application.Run(new frmGlobalAEControlCentre());
                    }
                    else
                    {
                        MessageBox.Show("Error reading Username and Password from the database." + strTempUsername);
                        Application.Exit();
                    }
                }
                else
                {
                    Application.Run(new frmGlobalAEControlCentre());
                }
            }
            catch (Exception Exception)
            {
                Message.DisplayExceptionError(Exception);
            }
        }
    }
}
