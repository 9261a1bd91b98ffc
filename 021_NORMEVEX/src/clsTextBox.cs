using System;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace NORMEVEX
{
    public class clsTextBox
    {
        /// <summary>
        /// KeyPress handler for amount and percentage boxes: refuses a key that would make the text
        /// anything but digits with at most one decimal point and two decimal places. Control keys
        /// (backspace, paste shortcuts) pass.
        /// </summary>
        public void RestrictTextToTwoDecimalPlaceOnKeyPress(object sender, KeyPressEventArgs e)
        {
            TextBox txtControl = (TextBox)sender;
            string strSeparator = Regex.Escape(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator);
            string strNewText;

            if (char.IsControl(e.KeyChar))
            {
                return;
            }

            strNewText = txtControl.Text.Remove(txtControl.SelectionStart, txtControl.SelectionLength)
                                        .Insert(txtControl.SelectionStart, e.KeyChar.ToString());

            if (!Regex.IsMatch(strNewText, @"^\d*(" + strSeparator + @"\d{0,2})?$"))
            {
                e.Handled = true;
            }
        }
    }
}
