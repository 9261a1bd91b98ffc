using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business wrapper over the data layer for temporary payslip deduction rows. Each method
    /// returns the data layer's result as a Boolean and passes every exception back to the caller.
    /// </summary>
    public class clsTempPayslipDeductions
    {
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK. The table is passed by ref so
        /// the data layer can fill or replace it.
        /// </summary>
        public Boolean GetTempPayslipDeductionsRow(Int32 vintPK,
             ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                // The result comes straight from the data layer, so what an unknown key returns is
                // decided there.
                blnRtn = clsDALTempPayslipDeductions.SelectRow(vintPK, ref rdtTempPayslipDeductions);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Fills the caller's table with every temporary payslip deduction row, with no filter.
        /// </summary>
        public Boolean GetTempPayslipDeductionsRows(ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                // The whole table is loaded in one call, so the caller's table holds every row
                // when this returns true.
                blnRtn = clsDALTempPayslipDeductions.SelectRows(ref rdtTempPayslipDeductions);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Removes the single row with key vintPK. No validation or messages are involved, so a
        /// false return carries no reason.
        /// </summary>
        public Boolean DeleteTempPayslipDeductionsRow(Int32 vintPK)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Removes every temporary payslip deduction row, whoever, whichever pay run or employee it
        /// belongs to. For a narrower delete use one of the DeleteRowsByFK methods.
        /// </summary>
        public Boolean DeleteTempPayslipDeductionsRows()
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                // No key or filter is passed, so the data layer gets no way to limit the delete.
                blnRtn = clsDALTempPayslipDeductions.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Validates the row, then inserts it in its own database work, outside any caller
        /// transaction.
        /// </summary>
        public Boolean InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                // Nothing reaches the data layer unless validation passes. Validation messages go
                // into rlsBLLMessage for the caller to show.
                if (clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {//Project.Layer.Business.Validate
                    // On success rintPKRowJustInserted holds the new key the data layer hands
                    // back.
                    blnRtn = clsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted);
                }
                else
                { blnRtn = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Same as the InsertRow above, but the insert runs on the caller's connection and
        /// transaction. Committing or rolling back stays with the caller.
        /// </summary>
        public Boolean InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                // Validation runs before the caller's transaction is used, so a failed validation
                // sends nothing to the database and leaves the transaction untouched.
                if (clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {//Project.Layer.Business.Validate
                    // The connection and transaction are passed by ref so the data layer works on
                    // the caller's objects.
                    blnRtn = clsDALTempPayslipDeductions.InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                { blnRtn = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Validates the row, then updates it in its own database work. The row's key picks which
        /// record changes.
        /// </summary>
        public Boolean UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions,
             ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                // As in InsertRow, a row that fails validation is never written and the reasons
                // end up in rlsBLLMessage.
                if (clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {//Project.Layer.Business.Validate
                    blnRtn = clsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions);
                }
                else
                { blnRtn = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Update inside the caller's transaction. Nothing is committed here, so the change is only
        /// kept if the caller commits.
        /// </summary>
        public Boolean UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions,
             ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();
            clsTempPayslipDeductionsValidate clsTempPayslipDeductionsValidate = new clsTempPayslipDeductionsValidate();

            try
            {
                if (clsTempPayslipDeductionsValidate.ValidateTempPayslipDeductions(vdrTempPayslipDeductions, ref rlsBLLMessage))
                {//Project.Layer.Business.Validate
                    blnRtn = clsDALTempPayslipDeductions.UpdateRow(vdrTempPayslipDeductions, ref rcnn, ref rtrn);
                }
                else
                { blnRtn = false; }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Chooses between update and insert from the row's key. It goes through UpdateRow or
        /// InsertRow, so the row is validated and the reasons for a rejection go to rlsBLLMessage.
        /// </summary>
        public Boolean SaveRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSaveRow = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                // A key above zero means the row already exists and is updated. Zero or a negative
                // key means a new row and an insert, so a new row must keep a key of 0 or less.
                if (vdrTempPayslipDeductions.lngPKTempPayslipDeductions > 0)
                {
                    blnSaveRow = UpdateRow(vdrTempPayslipDeductions, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is only set on this branch. After an update it keeps
                    // whatever value the caller passed in.
                    blnSaveRow = InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {//Deal with the exception that you are expecting
                blnSaveRow = false;
                throw myException; //To let the method that called this method deal with the exception
            }
            catch (System.Exception myException)
            {//Deal with the exception that you are not expecting
                blnSaveRow = false;
                throw myException; //To let the method that called this method deal with the exception
            }
            return blnSaveRow;
        }
        /// <summary>
        /// Transaction form of SaveRow. The same key rule picks update or insert, and both run on
        /// the caller's connection and transaction.
        /// </summary>
        public Boolean SaveRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions,
             ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSaveRow = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                // For example, a key of 15 updates record 15 and a key of 0 inserts a new record.
                if (vdrTempPayslipDeductions.lngPKTempPayslipDeductions > 0)
                {
                    blnSaveRow = UpdateRow(vdrTempPayslipDeductions, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSaveRow = InsertRow(vdrTempPayslipDeductions, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException myException)
            {//Deal with the exception that you are expecting
                blnSaveRow = false;
                throw myException; //To let the method that called this method deal with the exception
            }
            catch (System.Exception myException)
            {//Deal with the exception that you are not expecting
                blnSaveRow = false;
                throw myException; //To let the method that called this method deal with the exception
            }
            return blnSaveRow;
        }
        /// <summary>
        /// Fills the caller's table with the rows whose user foreign key equals vintFK.
        /// </summary>
        public Boolean GetRowsByFKUser(Int32 vintFK,
        ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectByFKUser(vintFK, ref rdtTempPayslipDeductions);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Fills the caller's table with the rows whose pay foreign key equals vintFK.
        /// </summary>
        public Boolean GetRowsByFKPay(Int32 vintFK,
        ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectByFKPay(vintFK, ref rdtTempPayslipDeductions);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Fills the caller's table with the rows whose employee foreign key equals vintFK.
        /// </summary>
        public Boolean GetRowsByFKEmployee(Int32 vintFK,
        ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.SelectByFKEmployee(vintFK, ref rdtTempPayslipDeductions);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Deletes every row for the user key vintFK in one data layer call. This runs outside any
        /// caller transaction.
        /// </summary>
        public Boolean DeleteRowsByFKUser(Int32 vintFK)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteByFKUser(vintFK);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Deletes every row for the pay key vintFK in one data layer call.
        /// </summary>
        public Boolean DeleteRowsByFKPay(Int32 vintFK)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteByFKPay(vintFK);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
        /// <summary>
        /// Deletes every row for the employee key vintFK in one data layer call.
        /// </summary>
        public Boolean DeleteRowsByFKEmployee(Int32 vintFK)
        {
            Boolean blnRtn = true;
            DORVAVO.clsDALTempPayslipDeductions clsDALTempPayslipDeductions = new DORVAVO.clsDALTempPayslipDeductions();

            try
            {
                blnRtn = clsDALTempPayslipDeductions.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            catch (System.Exception myException)
            {
                blnRtn = false;
                //To let the method that called this method deal with the exception
                throw myException;
            }
            return blnRtn;
        }
    }
}
