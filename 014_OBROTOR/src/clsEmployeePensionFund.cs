using System;
using System.Collections.Generic;
using System.Data.SqlClient;


/// <summary>
/// Business Logic Layer for .NET for the EmployeePensionFund table
/// </summary>
namespace OBROTOR
{
    /// <summary>
    /// Business rules for employee pension rows. Every read, write and delete here makes a fresh
    /// DAL object per call, so the class keeps no state between calls and one instance can be
    /// reused freely.
    /// </summary>
    public class clsEmployeePensionFund
    {
        //*******************************************************************
        /// <summary>
        /// Set variable defaults to be used in row inserts
        /// </summary>
        /// <param name="rdrEmployeePensionFund">an empty EmployeePensionFundRow to be populated</param>
        /// <returns>Boolean success flag</returns>
        public bool SetRowDefaults(ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow rdrEmployeePensionFund)
        {
            try
            {
                // Zero in each foreign key means "not yet linked". The row still needs real
                // employee and fund keys before it is saved.
                rdrEmployeePensionFund.lngFKEmployee = 0;
                rdrEmployeePensionFund.lngFKPensionFund = 0;
                rdrEmployeePensionFund.lngFKLUPensionSchemeType = 0;
                // An empty scheme reference rather than null, so the column is never left unset on
                // insert.
                rdrEmployeePensionFund.strEmployeeSchemeRef = "";
                // Monetary and percentage fields start at zero, which means no contribution until
                // the caller sets one.
                rdrEmployeePensionFund.dblMPEE = 0;
                rdrEmployeePensionFund.dblMPER = 0;
                // The flags all start false, so a new row is not the main pension, not opted out
                // and not an auto-enrolment pension until a caller says otherwise.
                rdrEmployeePensionFund.blnMainPension = false;
                rdrEmployeePensionFund.blnEmployeePercentage = false;
                rdrEmployeePensionFund.blnEmployerPercentage = false;
                rdrEmployeePensionFund.dblEePercent = 0;
                rdrEmployeePensionFund.dblErPercent = 0;
                rdrEmployeePensionFund.blnLimits = false;
                rdrEmployeePensionFund.blnEmployerPaysEeNIRebate = false;
                rdrEmployeePensionFund.lngPenNo = 0;
                rdrEmployeePensionFund.blnOptedOut = false;
                rdrEmployeePensionFund.blnAEPension = false;
                // The shared default date is the "no end date" marker. Later date checks treat any
                // value at or below this default as unset.
                rdrEmployeePensionFund.dtmPensionEndDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeePensionFund.blnEeAVCPercentage = false;
                rdrEmployeePensionFund.dblEmpAVCValue = 0;
                rdrEmployeePensionFund.dblEEPerAVCValue = 0;
                rdrEmployeePensionFund.blnDBTransitionalPeriod = false;
                rdrEmployeePensionFund.blnSalaryExchange = false;
                rdrEmployeePensionFund.dblErNICReinvestment = 0;

                // These enum-style and key columns also start at zero, the same "not set"
                // convention used for the other keys.
                rdrEmployeePensionFund.lngOptIn = 0;
                rdrEmployeePensionFund.lngFKAEGroup = 0;
                rdrEmployeePensionFund.lngFKPaymentSource = 0;
                rdrEmployeePensionFund.lngenmPostponementState = 0;
                rdrEmployeePensionFund.lngWPKEmployeePensionFund = 0;
                rdrEmployeePensionFund.lngenmPortalRowStatus = 0;           

                // Always returns true when the assignments succeed. Any failure comes back as an
                // exception, never as false.
                return true;
            }
            catch (SqlException Ex)
            {
                // Both catch blocks rethrow, so callers see exceptions rather than a false result.
                // This is the same in every method of the class.
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Get an existing row from tblEmployeePensionFund for a given row's primary key
        /// </summary>
        /// <param name="vintPK">The primary key of the row to be retrieved</param>
        /// <param name="rdtEmployeePensionFund">The dataset containing the row data</param>        
        //*******************************************************************
        public bool GetEmployeePensionFundRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            try
            {                
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                // The table is passed by reference so the DAL fills the caller's table directly.
                return clsDALEmployeePensionFund.SelectRow(vintPK, ref rdtEmployeePensionFund);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Get all rows for tblEmployeePensionFund
        /// </summary>
        /// <param name="rdtEmployeePensionFund">The dataset containing the rows</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool GetEmployeePensionFundRows(ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            try
            {                
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                // The DAL's flag is passed through unchanged.
                return clsDALEmployeePensionFund.SelectRows(ref rdtEmployeePensionFund);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Delete a row from tblEmployeePensionFund for a given row's primary key
        /// </summary>
        /// <param name="vintPK">The primary key of the row to be deleted</param>    
        //*******************************************************************
        public bool DeleteEmployeePensionFundRow(int vintPK)
        {
            try
            {
                
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                // The outcome flag comes from the DAL as is.
                return clsDALEmployeePensionFund.DeleteRow(vintPK);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Delete all rows from tblEmployeePensionFund 
        /// </summary>
        //*******************************************************************
        public bool DeleteEmployeePensionFundRows()
        {
            try
            {                
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.DeleteRows();
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Insert the values of the EmployeePensionFundRow row into a new row on tblEmployeePensionFund
        /// </summary> 
        /// <param name="vdrEmployeePensionFund">A row object containing the values to be inserted</param>        
        /// <param name="rintPKRowJustInserted">An integer passed by reference to contain the tblEmployeePensionFund's primary key for the record just inserted</param>        
        /// <param name="rlsBLLMessage">A List of Business Logic Layer messages validation failures or general information</param>
        //*******************************************************************
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            try
            {
                // Both the DAL and the validator are created per call, so nothing is shared
                // between inserts.
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
                // Validation messages are appended to the caller's list, so the list must not be
                // null and may already hold earlier messages.
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    // The new primary key is written to rintPKRowJustInserted only on this path.
                    // On a validation failure it keeps the caller's value.
                    return clsDALEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted);
                }
                else
                {
                    // No database call is made when validation fails.
                    return false;
                }
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Insert the values of the EmployeePensionFundRow row into a new row on tblEmployeePensionFund
        /// </summary> 
        /// <param name="vdrEmployeePensionFund">A row object containing the values to be inserted</param>        
        /// <param name="rintPKRowJustInserted">An integer passed by reference to contain the tblEmployeePensionFund's primary key for the record just inserted</param>
        /// <param name="rlsBLLMessage">A List of Business Logic Layer messages validation failures or general information</param>
        /// <param name="rcnn">An SQL database connection maintained externally. Assumes connection is already open.</param>
        /// <param name="rtrn">An SQL database transaction maintained externally. Assumes no transaction is open.</param>
        //*******************************************************************
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            try
            {
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
                // Validation runs before any statement is sent on the shared transaction, so a
                // rejected row leaves the transaction untouched.
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by reference straight through to
                    // the DAL.
                    return clsDALEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A false here means nothing was written on the transaction by this call.
                    return false;
                }
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Update the values of the tblEmployeePensionFundRow row in tblEmployeePensionFund'
        /// </summary>        
        /// <param name="vdrEmployeePensionFund">The values of the tblEmployeePensionFundRow containing data to be inserted</param>        
        /// <param name="rlsBLLMessage">A List of Business Logic Layer validation failures</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            try
            {
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
                // Messages are appended to the caller's list, which must already exist.
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    // The update targets the key already held in the row, so the row must carry a
                    // real primary key.
                    return clsDALEmployeePensionFund.UpdateRow(vdrEmployeePensionFund);
                }
                else
                {
                    return false;
                }
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Update the values of the tblEmployeePensionFundRow row in tblEmployeePensionFund'
        /// </summary>        
        /// <param name="vdrEmployeePensionFund">The values of the tblEmployeePensionFundRow containing data to be inserted</param>        
        /// <param name="rlsBLLMessage">A List of Business Logic Layer validation failures</param>
        /// <param name="rcnn">An SQL database connection maintained externally. Assumes connection is already open.</param>
        /// <param name="rtrn">An SQL database transaction maintained externally. Assumes no transaction is open.</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            try
            {
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
                // Validation happens before anything is written inside the caller's transaction.
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    // Connection and transaction go through to the DAL unchanged.
                    return clsDALEmployeePensionFund.UpdateRow(vdrEmployeePensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    return false;
                }
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Insert a row on tblEmployeePensionFund or update an existing row if it has been passed with a existing primary key
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The values of the tblEmployeePensionFundRow containing data to be inserted</param>  
        /// <param name="rintPKRowJustInserted">Inserted row primary key if a row is inserted</param>  
        /// <param name="rlsBLLMessage">A List of Business Logic Layer validation failures</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
                // The validation result is kept in blnSuccess so a failed validation falls
                // straight through to the return without touching the database.
                bool blnSuccess = clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage);
                if (blnSuccess)
                {
                    //Do update or insert of row here
                    if (vdrEmployeePensionFund.lngPKEmployeePensionFund > 0)
                    {
                        blnSuccess = clsDALEmployeePensionFund.UpdateRow(vdrEmployeePensionFund);
                    }
                    else
                    {
                        // rintPKRowJustInserted is set only when this branch runs. After an update
                        // it keeps whatever the caller passed in.
                        blnSuccess = clsDALEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted);
                    }
                }
                // Returns the validation result when validation failed, otherwise the result of
                // the DAL call.
                return blnSuccess;
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Insert a row on tblEmployeePensionFund or update an existing row if it has been passed with a existing primary key
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The values of the tblEmployeePensionFundRow containing data to be inserted</param>  
        /// <param name="rintPKRowJustInserted">Inserted row primary key if a row is inserted</param>  
        /// <param name="rlsBLLMessage">A List of Business Logic Layer validation failures</param>
        /// <param name="rcnn">An SQL database connection maintained externally. Assumes connection is already open.</param>
        /// <param name="rtrn">An SQL database transaction maintained externally. Assumes no transaction is open.</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                bool blnSuccess;
                clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
                if (!clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    return false;
                }
                //Do update or insert of row here
                if (vdrEmployeePensionFund.lngPKEmployeePensionFund > 0)
                {
                    blnSuccess = clsDALEmployeePensionFund.UpdateRow(vdrEmployeePensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key is only returned through rintPKRowJustInserted when an insert
                    // happens.
                    blnSuccess = clsDALEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }                
                // Validation failures return false above, so the flag here is the DAL's result.
                return blnSuccess;
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Get all rows for tblEmployeePensionFund
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <param name="rdtEmployeePensionFund">The dataset containing the rows</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool GetRowsByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            try
            {
                
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                // The rows are filled into the caller's table.
                return clsDALEmployeePensionFund.SelectByFKEmployee(vintFK, ref rdtEmployeePensionFund);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Get all rows for tblEmployeePensionFund
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <param name="rdtEmployeePensionFund">The dataset containing the rows</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool GetRowsByFKPensionFund(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            try
            {
                
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();                
                return clsDALEmployeePensionFund.SelectByFKPensionFund(vintFK, ref rdtEmployeePensionFund);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Get all rows for tblEmployeePensionFund
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <param name="rdtEmployeePensionFund">The dataset containing the rows</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.SelectByFKLUPensionSchemeType(vintFK, ref rdtEmployeePensionFund);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Get all rows for tblEmployeePensionFund
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <param name="rdtEmployeePensionFund">The dataset containing the rows</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool GetRowsByFKAEGroup(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.SelectByFKAEGroup(vintFK, ref rdtEmployeePensionFund);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Get all rows for tblEmployeePensionFund
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <param name="rdtEmployeePensionFund">The dataset containing the rows</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool GetRowsByFKPaymentSource(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.SelectByFKPaymentSource(vintFK, ref rdtEmployeePensionFund);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Delete all rows from tblEmployeePensionFund for a given FK
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Delete all rows from tblEmployeePensionFund for a given FK
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.DeleteByFKPensionFund(vintFK);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Delete all rows from tblEmployeePensionFund for a given FK
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Delete all rows from tblEmployeePensionFund for a given FK
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.DeleteByFKAEGroup(vintFK);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }
        //*******************************************************************
        /// <summary>
        /// Delete all rows from tblEmployeePensionFund for a given FK
        /// </summary>
        /// <param name="vintFK">The foreign key for the rows to be retrieved</param>
        /// <returns>Boolean success flag</returns>
        //*******************************************************************
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            try
            {

                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                return clsDALEmployeePensionFund.DeleteByFKPaymentSource(vintFK);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }


        #region Methods for Auto Enrolment

        /// <summary>
        /// Gets the auto enrolment pension details for the given employee
        /// </summary>
        /// <param name="vintFK">The employee whose pension details are retrieved</param>
        /// <param name="rdtEmployeeAEPension">The table containing the employee's auto enrolment pension rows</param>
        /// <returns>Boolean success flag</returns>
        public bool GetEmployeeAEPension( int vintFK, ref QUAVOLIX.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
        {
            try
            {
                QUAVOLIX.clsDALEmployeePensionFund clsDALEmployeePensionFund = new QUAVOLIX.clsDALEmployeePensionFund();
                // The result is the DAL's success flag. The number of rows filled is not checked
                // here.
                return clsDALEmployeePensionFund.SelectEmployeeAEPensionByFKEmployee(vintFK, ref rdtEmployeeAEPension);
            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }

        /// <summary>
        /// To calculate the potential scheme join date:
        ///  if it has a postponement date - the day after the postponement date 
        ///  otherwise if the join date is greater than the staging date - the join date
        ///  otherwise if staging date has a value - the staging date
        ///  otherwise to return false and a message
        /// </summary> 
        /// <param name="vdtmWorkerPostponement">Worker's Postponement Date in QEmployeePensionFund</param>          
        /// <param name="vdtmJoinDate">Worker Join date in QEmployeePension</param>
        /// <param name="vdtmStagingDate">Staging date in QCompany </param>
        /// <param name="rdtmPotentialSchemeJoinDate">The Potential Scheme Join Date that the funtion calculated</param>       
        /// <param name="rlsBLLMessages">A List of Business Logic Messages to be returned</param>
        /// <returns>True if all calculations succeeded</returns>
        public bool GetPotentionalSchemeJoinDate( DateTime vdtmWorkerPostponement, DateTime vdtmJoinDate, DateTime vdtmStagingDate, ref DateTime rdtmPotentialSchemeJoinDate, ref List<clsBLLMessage> rlsBLLMessages) 
        {
            // Starts as true, so only the final branch with no staging date reports failure.
            bool blnSuccess = true;

            try
            {
                // Any postponement date after the shared default counts as set. The default itself
                // means "no postponement".
                if (vdtmWorkerPostponement > DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // The worker may join the day after postponement ends. For example,
                    // postponement ending on the 31st of a month gives the 1st of the next month.
                    rdtmPotentialSchemeJoinDate = vdtmWorkerPostponement.AddDays(1);
                }
                else if(vdtmJoinDate > vdtmStagingDate)
                {
                    rdtmPotentialSchemeJoinDate = vdtmJoinDate;
                }
                else if(vdtmStagingDate > DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    rdtmPotentialSchemeJoinDate = vdtmStagingDate;
                }
                else
                { 
                    blnSuccess = false;
                    // This is a Critical message, appended to the caller's list, which must exist.
                    rlsBLLMessages.Add(new clsBLLMessage("Staging date has not been specified for company", clsEnum.enmMessageType.Critical));
                }
                return blnSuccess;
            }
            catch (Exception ex)
            {

                blnSuccess = false;
                // Errors are rethrown, so the false set just before is never seen by the caller.
                throw ex;
            }
        } 
        #endregion

        #region Methods for Pension Schemes that use API syncro solution

        /// <summary>
        /// Checks if the employee is in PensionSync supported solution
        /// </summary>
        /// <param name="vintPKEmployee">The employee to check</param>
        /// <returns>True is employee is in PensionSync supported scheme (or false if not)</returns>
        public Boolean IsEmployeeInPensionSyncSupportedScheme( int vintPKEmployee)
        {
            Boolean blnIsPSEmployee = false;
            // A local table, so the caller's data is not touched. The overload below returns the
            // loaded rows instead.
            QUAVOLIX.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable dtblEmployeeAEPension = new QUAVOLIX.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();

            try
            {
                // When the read reports failure, the result stays false.
                if (GetEmployeeAEPension(vintPKEmployee, ref dtblEmployeeAEPension) == true)
                {
                    // Only the first row of the view is looked at, so the view's row order decides
                    // the answer for an employee with several rows.
                    if (dtblEmployeeAEPension[0].blnPensionSync == true)
                    {
                        blnIsPSEmployee = true;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnIsPSEmployee;
        }

        /// <summary>
        /// Checks if the employee is in PensionSync supported solution, 
        /// Plus retrives the employee pension deail for future use of the dataset
        /// </summary>
        /// <param name="vintPKEmployee">The employee to check</param>
        /// <param name="rdtEmployeeAEPension">The Employees Auto Enrolment pension</param>
        /// <returns>True is employee is in PensionSync supported scheme (or false if not)</returns>
        public Boolean IsEmployeeInPensionSyncSupportedScheme(int vintPKEmployee, ref QUAVOLIX.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
        {
            Boolean blnIsPSEmployee = false;
           
            try
            {
                // The caller's table is refilled by this read.
                if (GetEmployeeAEPension(vintPKEmployee, ref rdtEmployeeAEPension) == true)
                {
                    // The answer comes from the first row only.
                    if (rdtEmployeeAEPension[0].blnPensionSync == true)
                    {
                        blnIsPSEmployee = true;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnIsPSEmployee;
        }
        
        /// <summary>
        /// Checks if the employee is in PensionSync supported solution whose pension fund uses the provider API
        /// </summary>
        /// <param name="vintPKEmployee">The employee to check</param>
        /// <param name="rdtEmployeeAEPension">The Employees Auto Enrolment pension</param>
        /// <returns>True if employee is on a supported scheme, albeit the PA must have API enabled (or false if not)</returns>
        public Boolean IsEmployeeInPensionSyncAPIEnabledScheme(int vintPKEmployee, ref QUAVOLIX.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
        {
            Boolean blnIsUsingAPIs = false;
            clsPensionFund clsPensionFund = new clsPensionFund();
            QUAVOLIX.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtblPensionFund = new QUAVOLIX.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();

            try
            {
                // The caller's table is filled even when the result ends up false.
                if (GetEmployeeAEPension(vintPKEmployee, ref rdtEmployeeAEPension) == true)
                {
                    // The fund lookup happens only for PensionSync employees, which saves a
                    // database read for everyone else.
                    if (rdtEmployeeAEPension[0].blnPensionSync == true)
                    {
                        // The fund key comes from the first auto-enrolment row. A failed fund read
                        // leaves the result false.
                        if (clsPensionFund.GetPensionFundRow(rdtEmployeeAEPension[0].lngFKPensionFund, ref dtblPensionFund) == true)
                        {
                            // The API flag is read from the first row returned for that fund key.
                            if(dtblPensionFund[0].blnUsePensionProviderAPI == true)
                            {
                                blnIsUsingAPIs = true;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnIsUsingAPIs;
        }
        #endregion
    }

}
