/*
 * Lets the user enter one employee rate and one employer rate and writes both to every pension
 * fund record whose key was passed to the constructor. Typing in either box sets the dirty flag,
 * which enables Save, and leaving a box rewrites its text with two decimal places. Save fetches
 * each record, copies in the two rates and an uplift state of 1, and hands it to the business
 * layer. All records share one message list, and the notification panel then reports either a
 * success count, clearing the flag, or an error.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using NORMEVEX.Message;
using NORMEVEX.Design;
using BRASAVEL;
using DORVAVO.Datasets.Standard;

namespace NORMEVEX
{
    public partial class frmUpdateEmployeePensionFund : Form
    {
        /// <summary>
        /// A new instance is created in each catch block that shows an exception, so it carries
        /// nothing between uses.
        /// </summary>
        private clsMessage objMessage;
       
        #region ** Private Vars
        /// <summary>
        /// Keys supplied by the caller; every one of them receives the same two rates when Save
        /// runs.
        /// </summary>
        private List<int> _lstPKEmployeePensionFund;
        private bool _blnDirty;
        /// <summary>
        /// Set by any text change in either box and cleared only after a save that produced no
        /// messages; EnableControls turns it into the enabled state of Save.
        /// </summary>
        private bool _blnDirtyEmployeePensionFund
        {
            get { return _blnDirty; }
            set { if (_blnDirty != value) { _blnDirty = value; } }
        }
        #endregion

        #region ** Event Handlers

        /// <summary>
        /// Only keeps the key list here; the rates are reset and the form styled later, in Load.
        /// </summary>
        public frmUpdateEmployeePensionFund(List<int> lstPKEmployeePensionFund)
        {
            try
            {
                InitializeComponent();
                this._lstPKEmployeePensionFund = lstPKEmployeePensionFund;
            }
            catch (Exception goEx)
            {
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(goEx);
            }
        }
        /// <summary>
        /// Styling runs before Initialise, and any exception is shown to the user instead of
        /// escaping the Load event.
        /// </summary>
        private void frmUpdateEmployeePensionFund_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            try
            {
                objDesign.SetFormDesign(this);
                Initialise();
            }
            catch (Exception goEx)
            {
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(goEx);
            }
        }
        #endregion

        #region ** Private Method()s
        /// <summary>
        /// PopulateForm runs first so that EnableControls sets Save from the flag as it stands
        /// after the boxes are reset.
        /// </summary>
        private void Initialise()
        {
            try
            {
                PopulateForm();
                EnableControls();
            }
            catch (Exception)
            {
                throw;
            }
        }
        private void PopulateForm()
        {
            try
            {
                txtEEPercentage.Text = "0.00";
                txtERPercentage.Text = "0.00";
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// The counter and the message list are passed by ref to every row save, so the panel sees
        /// totals across all keys. An empty key list gives a count of 0 and no messages, which
        /// reports success for 0 employees.
        /// </summary>
        private void SaveEmployeePensionFund()
        {
            List<clsBLLMessage> loclsBLLMessage = new List<clsBLLMessage>(); ;
            int intNumberOfRowsInserted = 0;
            try
            {
                foreach (int intPKEmployeePensionFund in _lstPKEmployeePensionFund)
                {
                    SaveEmployeePensionFundRow(intPKEmployeePensionFund, ref intNumberOfRowsInserted, ref loclsBLLMessage);
                }
                ShowNotificationPanel(intNumberOfRowsInserted, loclsBLLMessage);

            }
            catch (Exception)
            {
                throw;
            }
        }
        private void ShowNotificationPanel(int intNumberOfRowsInserted, List<clsBLLMessage> lsBLLMessage)
        {
            var objNotificationPanel = new clsNotificationPanel(ref this.pnlNotification, this.lblNotificationDescription, this.lnkNotificationDetails, this.lnkNotificationClose, this.pnlMain);
            try
            {
               
                // Success requires that no row added a message; for example, three keys with no
                // messages shows "Successfully Updated 3 Employee(s)".
                if (lsBLLMessage.Count == 0)
                {
                    objNotificationPanel.Show("Successfully Updated " + intNumberOfRowsInserted.ToString() + " Employee(s)", ref lsBLLMessage);
                    _blnDirtyEmployeePensionFund = false;
                    EnableControls();
                }
                else
                {
                    objNotificationPanel.Show("An error has occured Updating Employee Pension Fund", ref lsBLLMessage);
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// A key for which GetEmployeePensionFundRow returns false is skipped, adding neither a
        /// message nor a count. Only the first row of the fetched table is changed.
        /// </summary>
        private void SaveEmployeePensionFundRow(int intPKEmployeePensionFund, ref int intNumberOfRowsInserted, ref  List<clsBLLMessage> lsBLLMessage)
        {

            dstEmployeePensionFund.tblEmployeePensionFundDataTable dt = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            clsEmployeePensionFund objBLLEmployeePensionFund = new clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundRow dr;
            var intRowsAffected = default(int);
            bool blnSaved = false;

            try
            {
                if (objBLLEmployeePensionFund.GetEmployeePensionFundRow(intPKEmployeePensionFund, ref dt))
                {
                    dr = dt[0];
                    PopulateEmployeePensionFundDataRow(ref dr);
                    blnSaved = objBLLEmployeePensionFund.SaveRow(dr, ref intRowsAffected, ref lsBLLMessage);
                    // The count rises once a fetched row has been passed to SaveRow, whatever
                    // SaveRow returns.
                    intNumberOfRowsInserted = intNumberOfRowsInserted + 1;
                }

            }
            catch (Exception)
            {
                throw;
            }
        }

        private void PopulateEmployeePensionFundDataRow(ref dstEmployeePensionFund.tblEmployeePensionFundRow dr)
        {
            try
            {
                // Parse uses the current culture, and the Leave handlers keep the text in the
                // matching "n2" form, for example "7.50", so it parses back.
                dr.dblEePercent = Double.Parse(txtEEPercentage.Text);
                dr.dblErPercent = Double.Parse(txtERPercentage.Text);
                // Each saved row gets state 1, whatever rates were entered.
                dr.lngenmAERateUpliftState = 1;
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Exceptions are shown here rather than rethrown, so a caller's remaining steps still run.
        /// </summary>
        private void EnableControls()
        {
            try
            {
                if (_blnDirtyEmployeePensionFund)
                {
                    btnMainAction.Enabled = true;
                }
                else
                {
                    btnMainAction.Enabled = false;
                }
            }
            catch (Exception goEx)
            {
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(goEx);
            }
        }

        #endregion

        private void txtEEPercentage_TextChanged(object sender, EventArgs e)
        {
            // Any text change counts, including the reformatting done on Leave, such as "7.5"
            // becoming "7.50".
            _blnDirtyEmployeePensionFund = true;
            EnableControls();

        }

        private void txtERPercentage_TextChanged(object sender, EventArgs e)
        {
            _blnDirtyEmployeePensionFund = true;
            EnableControls();

        }

        private void txtEEPercentage_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Key filtering is left entirely to the shared helper.
            var clsTextBox = new clsTextBox();
            clsTextBox.RestrictTextToTwoDecimalPlaceOnKeyPress(sender, e);
        }

        private void txtERPercentage_KeyPress(object sender, KeyPressEventArgs e)
        {
            var clsTextBox = new clsTextBox();
            clsTextBox.RestrictTextToTwoDecimalPlaceOnKeyPress(sender, e);

        }

        private void txtEEPercentage_Leave(object sender, EventArgs e)
        {
            // An emptied box is reset to "0.00", and any other text is reformatted.
            if (txtEEPercentage.Text == "")
            {
                txtEEPercentage.Text = "0.00";
            }
            else
            {
                ConvertEEPercentageToDouble();
            }
        }

        /// <summary>
        /// When TryParse fails, Result stays 0, so unreadable text becomes "0.00"; input of "7.5"
        /// becomes "7.50".
        /// </summary>
        private void ConvertEEPercentageToDouble()
        {
            Double Result;
            Double.TryParse(txtEEPercentage.Text, out Result);
            txtEEPercentage.Text = string.Format("{0:n2}", Result);
        }

        private void ConvertERPercentageToDouble()
        {
            Double Result;
            Double.TryParse(txtERPercentage.Text, out Result);
            txtERPercentage.Text = string.Format("{0:n2}", Result);
        }

        /// <summary>
        /// Same rules as the employee box: empty text becomes "0.00", and anything else is
        /// reformatted to two decimals.
        /// </summary>
        private void txtERPercentage_Leave(object sender, EventArgs e)
        {
            if (txtERPercentage.Text == "")
            {
                txtERPercentage.Text = "0.00";
            }
            else
            {
                ConvertERPercentageToDouble();
            }
        }

        /// <summary>
        /// Exceptions from the save loop, such as a Parse failure, end up here and are shown to the
        /// user.
        /// </summary>
        private void btnMainAction_Click(object sender, EventArgs e)
        {
            try
            {
                 SaveEmployeePensionFund();
            }
            catch (Exception goEx)
            {
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(goEx);
            }
        }

        /// <summary>
        /// Closes the form without saving and without checking the dirty flag.
        /// </summary>
        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void pnlMain_Paint(object sender, PaintEventArgs e)
        {

        }
    }
}
