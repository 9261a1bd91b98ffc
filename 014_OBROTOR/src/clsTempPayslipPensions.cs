using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;  //This is needed to allow manipulation of the dataset types that the DAL and BLL employ
using System.Data.SqlClient;
using BRASAVEL;

namespace BRASAVEL
{
    /// <summary>
    /// Handles CRUD methods for dealing with Temp Payslip Pensions items
    /// </summary>
    public class clsTempPayslipPensions
    {
        /// <summary>
        /// Selects the Temp Payslip Pensions Row based upon the passed PK and returns the passed datatable filled with a row of data
        /// </summary>
        /// <param name="vintPK">Primary Key used for the selection of the required row</param>
        /// <param name="rdtTempPayslipPensions">Temp Payslip Pensions Datatable used to store the selected row if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetTempPayslipPensionsRow(int vintPK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            // Holds the DAL result; the catch blocks rethrow, so false is never returned from
            // them.
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Fills the caller's table by reference with the row for this key.
                blnSuccessful = clsDALTempPayslipPensions.SelectRow(vintPK, ref rdtTempPayslipPensions);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown, so callers must handle SqlException themselves.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Selects the Temp Payslip Pensions Rows and returns the passed datatable filled with the executed data
        /// </summary>
        /// <param name="rdtTempPayslipPensions">Temp Payslip Pensions Datatable used to store the selected rows if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetTempPayslipPensionsRows(ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Loads every Temp Payslip Pensions row into the caller's table.
                blnSuccessful = clsDALTempPayslipPensions.SelectRows(ref rdtTempPayslipPensions);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the Temp Payslip Pensions Row based upon the passed Primary Key
        /// </summary>
        /// <param name="vintPK">Primary Key used for the deletion of the required row</param>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteTempPayslipPensionsRow(int vintPK)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // The key is passed straight to the DAL with no range check.
                blnSuccessful = clsDALTempPayslipPensions.DeleteRow(vintPK);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }


        /// <summary>
        /// Deletes all the Temp Payslip Pensions Rows
        /// </summary>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteTempPayslipPensionsRows()
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Empties the whole Temp Payslip Pensions table in one call with no filter,
                // whichever user, employee or pay each row belongs to.
                blnSuccessful = clsDALTempPayslipPensions.DeleteRows();
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown, so a failed clear surfaces only as an exception.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Inserts the passed Temp Payslip Pensions details into a new row in the database
        /// </summary> 
        /// <param name="vdrTempPayslipPensions">Temp Payslip Pensions Data Row object used to pass the field values for the new record</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A boolean indicating success or failure of the record insertion</returns>
        public Boolean InsertRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            // The validator is created outside the try block, so errors in its constructor are not
            // caught here.
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                //Validate Row Data - Ok
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    // Writes only after ValidateTempPayslipPensions passes; only then is the new
                    // key written to rintPKRowJustInserted.
                    blnSuccessful = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so nothing is inserted; the reasons are in rlsBLLMessage.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Inserts the passed Temp Payslip Pensions details into a new row in the database
        /// </summary> 
        /// <param name="vdrTempPayslipPensions">Temp Payslip Pensions Data Row object used to pass the field values for the new record</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <param name="rcnn">A reference to an SQL Connection that is to be used for the transaction</param>
        /// <param name="rtrn">A reference to an SQL Transaction that is to be used for the processing</param>
        /// <returns>A boolean indicating success or failure of the record insertion</returns>
        public Boolean InsertRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                //Validate Row Data - Ok
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    // Joins the caller's connection and transaction; the caller commits or rolls
                    // back.
                    blnSuccessful = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // No database call is made, so the caller's transaction gains no change from
                    // this call.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown so the caller can roll back the shared transaction.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Updates the passed Temp Payslip Pensions details
        /// </summary> 
        /// <param name="vdrTempPayslipPensions">Temp Payslip Pensions Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A boolean indicating success or failure of the record updation</returns>
        public Boolean UpdateRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                //Validate Property Data - Ok
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    // The primary key in the row picks the record to change; this runs only after
                    // validation passes.
                    blnSuccessful = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions);
                }
                else
                {
                    // Validation failed, so the stored record is left unchanged.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Updates the passed Temp Payslip Pensions details
        /// </summary> 
        /// <param name="vdrTempPayslipPensions">Temp Payslip Pensions Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <param name="rcnn">A reference to an SQL Connection that is to be used for the transaction</param>
        /// <param name="rtrn">A reference to an SQL Transaction that is to be used for the processing</param>
        /// <returns>A boolean indicating success or failure of the record updation</returns>
        public Boolean UpdateRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                //Validate Property Data - Ok
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    // Runs inside the caller's transaction, and this method does not commit it.
                    blnSuccessful = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions, ref rcnn, ref rtrn);
                }
                else
                {
                    // No change is sent, and the caller decides what to do with its transaction.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown so the caller can roll back.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Saves the passed Temp Payslip Pensions details
        /// </summary> 
        /// <param name="vdrTempPayslipPensions">Temp Payslip Pensions Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A boolean indicating success or failure of the record saving</returns>
        public Boolean SaveRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                //Check if the ID is greater than 0, if so it is an existing record
                if (vdrTempPayslipPensions.lngPKTempPayslipPensions > 0)
                {
                    // This path goes straight to the DAL without ValidateTempPayslipPensions, so
                    // rlsBLLMessage gains nothing from it.
                    blnSuccessful = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions);
                }
                else
                {
                    // rintPKRowJustInserted is set only here; on update it keeps the caller's
                    // value.
                    blnSuccessful = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Saves the passed Temp Payslip Pensions details
        /// </summary> 
        /// <param name="vdrTempPayslipPensions">Temp Payslip Pensions Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <param name="rcnn">A reference to an SQL Connection that is to be used for the transaction</param>
        /// <param name="rtrn">A reference to an SQL Transaction that is to be used for the processing</param>
        /// <returns>A boolean indicating success or failure of the record saving</returns>
        public Boolean SaveRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                //Check if the ID is greater than 0, if so it is an existing record
                if (vdrTempPayslipPensions.lngPKTempPayslipPensions > 0)
                {
                    // No validation is run here, and committing stays with the caller.
                    blnSuccessful = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key belongs to an uncommitted row until the caller commits.
                    blnSuccessful = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown so the caller can roll back.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Selects the Temp Payslip Pensions by FK User Rows and Fills the passed datatable
        /// </summary>
        /// <param name="vintFK">FK used for the selection of row(s)</param>
        /// <param name="rdtTempPayslipPensions">Temp Payslip Pensions Datatable used to store the selected row if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetRowsByFKUser(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Selects by the user key only; the table gets every match for that user.
                blnSuccessful = clsDALTempPayslipPensions.SelectByFKUser(vintFK, ref rdtTempPayslipPensions);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Selects the Temp Payslip Pensions by FK Pay Rows and Fills the passed datatable
        /// </summary>
        /// <param name="vintFK">FK used for the selection of row(s)</param>
        /// <param name="rdtTempPayslipPensions">Temp Payslip Pensions Datatable used to store the selected row if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetRowsByFKPay(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Selects by the pay key, so the table gets every pension row tied to that pay.
                blnSuccessful = clsDALTempPayslipPensions.SelectByFKPay(vintFK, ref rdtTempPayslipPensions);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Selects the Temp Payslip Pensions by FK Employee Rows and Fills the passed datatable
        /// </summary>
        /// <param name="vintFK">FK used for the selection of row(s)</param>
        /// <param name="rdtTempPayslipPensions">Temp Payslip Pensions Datatable used to store the selected row if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetRowsByFKEmployee(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Selects by the employee key, so the table gets every match for that employee.
                blnSuccessful = clsDALTempPayslipPensions.SelectByFKEmployee(vintFK, ref rdtTempPayslipPensions);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the Temp Payslip Pensions by FK User  Rows
        /// </summary>
        /// <param name="vintFK">FK used for the deletion of row(s)</param>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteRowsByFKUser(int vintFK)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Deletes all rows for the user key in one call, outside any caller transaction.
                blnSuccessful = clsDALTempPayslipPensions.DeleteByFKUser(vintFK);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the Temp Payslip Pensions by FK Pay  Rows
        /// </summary>
        /// <param name="vintFK">FK used for the deletion of row(s)</param>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Deletes all rows for the pay key in one call; the DAL result is returned as is.
                blnSuccessful = clsDALTempPayslipPensions.DeleteByFKPay(vintFK);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the Temp Payslip Pensions by FK Employee  Rows
        /// </summary>
        /// <param name="vintFK">FK used for the deletion of row(s)</param>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteRowsByFKEmployee(int vintFK)
        {
            Boolean blnSuccessful = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // Deletes all rows for the employee key in one call.
                blnSuccessful = clsDALTempPayslipPensions.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }
    }
}
