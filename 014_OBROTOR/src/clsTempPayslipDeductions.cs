using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Enumerations;

namespace OBROTOR
{
    /// <summary>
    /// Business layer over clsDALTempPayslipDeductions. Each method creates its own DAL object and
    /// rethrows any exception. A false return therefore only comes from the DAL result or from
    /// failed validation, never from a caught error.
    /// </summary>
    public class clsTempPayslipDeductions
    {
        #region "methods"
        /// <summary>
        /// gets data row for TempPayslipDeductions primary key value
        /// </summary>
        /// <param name="vintPK">value of primary key for which to retrieve data row</param>
        ///  <param name="rdtTempPayslipDeductions">returns filled tblTempPayslipDeductionsDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting row, else false</returns>
        public Boolean GetTempPayslipDeductionsRow(Int32 vintPK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectRow(vintPK, ref rdtTempPayslipDeductions);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// gets data table for TempPayslipDeductions table
        /// </summary>
        ///  <param name="rdtTempPayslipDeductions">returns filled tblTempPayslipDeductionsDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean GetTempPayslipDeductionsRows(ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectRows(ref rdtTempPayslipDeductions);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// delete data row in TempPayslipDeductions table for primary key value
        /// </summary>
        /// <param name="vintPK">value of primary key for which to delete data row</param>
        /// <returns>true if no errors deleting row, else false</returns>
        public Boolean DeleteTempPayslipDeductionsRow(Int32 vintPK)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteRow(vintPK);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// delete data table for TempPayslipDeductions table
        /// </summary>
        /// <returns>true if no errors deleting rows, else false</returns>
        public Boolean DeleteTempPayslipDeductionsRows()
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteRows();
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// insert into TempPayslipDeductions table 
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">datarow filled with values for insert</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <returns>true if no errors inserting row, else false</returns>
        public Boolean InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                // The validator may add to or replace the message list, because it is passed by
                // reference.
                if (clsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// insert into TempPayslipDeductions table 
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">datarow filled with values for insert</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <param name="rcnn">passes connection to method, does not close</param>
        /// <param name="rtrn">passes transaction to method for rollback</param>
        /// <returns>true if no errors inserting row, else false</returns>
        public Boolean InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                if (clsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // No DAL call is made on failed validation, so nothing is written inside the
                    // caller's transaction.
                    blnRtn = false;
                }
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// updates TempPayslipDeductions table with values in passed data row
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">datarow filled with values for update</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                if (clsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// updates TempPayslipDeductions table with values in passed data row
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">datarow filled with values for update</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <param name="rcnn">passes connection to method, does not close</param>
        /// <param name="rtrn">passes transaction to method for rollback</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                if (clsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// saves TempPayslipDeductions table with values in passed data row (either updates existing or inserts new)
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">datarow filled with values for update</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean SaveRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                // Example: a key of 15 updates row 15, while a key of 0 inserts and returns the
                // new key through rintPKRowJustInserted.
                if (!clsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    blnRtn = false;
                }
                else if (vdrTempPayslipDeductions.lngPKTempPayslipDeductions > 0)
                {
                    blnRtn = clsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions);
                }
                else
                {
                    // rintPKRowJustInserted is only set on this branch. After an update it keeps
                    // the value passed in.
                    blnRtn = clsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// saves TempPayslipDeductions table with values in passed data row (either updates existing or inserts new)
        /// </summary>
        /// <param name="vdrTempPayslipDeductions">datarow filled with values for update</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <param name="rcnn">passes connection to method, does not close</param>
        /// <param name="rtrn">passes transaction to method for rollback</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean SaveRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                if (!clsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {
                    blnRtn = false;
                }
                else if (vdrTempPayslipDeductions.lngPKTempPayslipDeductions > 0)
                {
                    blnRtn = clsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = clsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
        #endregion

        #region "foreign key methods"
        /// <summary>
        /// gets data table rows by user
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <param name="rdtTempPayslipDeductions">returns filled tblTempPayslipDeductionsDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean GetRowsByFKUser(Int32 vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectByFKUser(vintFK, ref rdtTempPayslipDeductions);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// gets data table rows by pay
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <param name="rdtTempPayslipDeductions">returns filled tblTempPayslipDeductionsDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean GetRowsByFKPay(Int32 vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectByFKPay(vintFK, ref rdtTempPayslipDeductions);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// gets data table rows by employee
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <param name="rdtTempPayslipDeductions">returns filled tblTempPayslipDeductionsDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean GetRowsByFKEmployee(Int32 vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectByFKEmployee(vintFK, ref rdtTempPayslipDeductions);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// deletes data table rows by user
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean DeleteRowsByFKUser(Int32 vintFK)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteByFKUser(vintFK);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// deletes data table rows by pay
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean DeleteRowsByFKPay(Int32 vintFK)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteByFKPay(vintFK);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// deletes data table rows by employee
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean DeleteRowsByFKEmployee(Int32 vintFK)
        {
            Boolean blnRtn = true;
            clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
        #endregion
    }
}
