using System;
using System.Windows.Forms;

namespace NORMEVEX.Message
{
    /// <summary>
    /// Shows the user an exception caught by a form (the callers' gobjMessage), in the suite's
    /// standard error text: the problem, where it occurred, and a request to call the help desk.
    /// </summary>
    public class clsMessage
    {
        public void DisplayExceptionError(Exception vobjException)
        {
            string strMessage = "Problem description: " + vobjException.Message + Environment.NewLine +
                                "Problem occurred in: " + vobjException.Source + Environment.NewLine + Environment.NewLine +
                                "Please note this information then contact the help desk.";

            MessageBox.Show(strMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }
}
