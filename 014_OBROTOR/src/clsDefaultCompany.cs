/*
 * Business-layer wrapper for the default company table. Each public method creates its own
 * clsDALDefaultCompany, passes its arguments through and returns the DAL's bool, so no state is
 * kept between calls. Insert and update methods first run clsDefaultCompanyValidate and stop with
 * false when it fails, leaving any messages in the caller's list. SaveRow picks update or insert
 * from the row's key without validating. Overloads taking a connection and transaction hand them
 * to the DAL so the write joins work the caller controls. Exceptions are rethrown, so callers must
 * handle both a false result and a thrown error.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix;
using DraleRix.Enums;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields, so its methods share nothing and may be called in any order or from separate
    /// instances without affecting one another.
    /// </summary>
    public class clsDefaultCompany
    {
        /// <summary>
        /// Looks up one row by vintPK. rdtDefaultCompany goes by ref so the DAL can fill it or hand
        /// back a different table, and the bool is SelectRow's result unchanged.
        /// </summary>
        public bool GetDefaultCompanyRow(int vintPK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            // Each call builds its own DAL object, so nothing from an earlier call is reused
            // through it.
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                // blnRetValue starts true but is overwritten here, so the DAL alone decides the
                // result.
                blnRetValue = objDALDefaultCompany.SelectRow(vintPK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                // Errors do not become a false result: the exception is rethrown, so callers must
                // catch as well as test the bool.
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                // Catches anything not already handled as SqlException. SqlException has to be
                // caught first because it is the more specific type, and the compiler rejects a
                // derived catch placed after its base.
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Fills the caller's table from SelectRows. No filter is passed, so which rows come back
        /// is set entirely by the DAL.
        /// </summary>
        public bool GetDefaultCompanyRows(ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectRows(ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Removes one row by vintPK. No validator runs, and no overload takes a connection or
        /// transaction, so this delete cannot be joined to a caller's transaction.
        /// </summary>
        public bool DeleteDefaultCompanyRow(int vintPK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Calls DeleteRows with no argument, so its reach is decided wholly in the DAL. Nothing
        /// here asks for confirmation or checks the result before returning it.
        /// </summary>
        public bool DeleteDefaultCompanyRows()
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Validates, then inserts using the DAL's own connection handling. When validation fails
        /// the DAL is never called, and rintPKRowJustInserted keeps whatever the caller passed in.
        /// </summary>
        public bool InsertRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            // The (D)ata (A)ccess (L)ayer class.
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();
            // rlsBLLMessage is handed to the validator by ref, so any messages it adds are visible
            // to the caller after this returns.
            clsDefaultCompanyValidate objDefaultCompanyValidate = new clsDefaultCompanyValidate();

            // The validator is called inside the try, so an exception it throws is rethrown the
            // same way as a DAL error.
            try
            {
                // Perform the compulsory fields check and the validations. If that's OK then.....
                if (objDefaultCompanyValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage) == true)
                {
                    // We'll write a record. Save the record, getting us the automatically generated primary key back.
                    blnRetValue = objDALDefaultCompany.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validator failed.
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            // True only if validation passed and the DAL reported success. For example, validator
            // true with DAL false returns false, and validator false returns false with no write.
            return blnRetValue;
        }

        /// <summary>
        /// Transaction form of InsertRow, with the same validation, but rcnn and rtrn go to the DAL
        /// so the insert runs in the caller's transaction. Nothing here opens, commits or rolls
        /// back, so the caller decides that after reading the result.
        /// </summary>
        public bool InsertRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            // The (D)ata (A)ccess (L)ayer class.
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();
            // The validator is created per call, like the DAL object, so no earlier validation
            // result carries over.
            clsDefaultCompanyValidate objDefaultCompanyValidate = new clsDefaultCompanyValidate();

            // Validating before the DAL call means a failed row sends nothing under rtrn.
            try
            {
                // Perform the compulsory fields check and the validations. If that's OK then.....
                if (objDefaultCompanyValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage) == true)
                {
                    // We'll write a record. Save the record, getting us the automatically generated primary key back.
                    blnRetValue = objDALDefaultCompany.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Validator failed.
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                // This method does not roll back rtrn here; what happens to the transaction after
                // the rethrow is left to the caller and the DAL.
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Validates, then updates with the DAL's own connection. The row's key is not examined
        /// here, so choosing update over insert is the caller's job; SaveRow makes that choice from
        /// the key.
        /// </summary>
        public bool UpdateRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            // The (D)ata (A)ccess (L)ayer class.
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();
            clsDefaultCompanyValidate objDefaultCompanyValidate = new clsDefaultCompanyValidate();

            // As in InsertRow, a failed validation skips the DAL and returns false, leaving the
            // stored row untouched.
            try
            {
                // Perform the compulsory fields check and the validations. If that's OK then.....
                if (objDefaultCompanyValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage) == true)
                {
                    // Update the existing record.
                    blnRetValue = objDALDefaultCompany.UpdateRow(vdrDefaultCompany);
                }
                else
                    blnRetValue = false;
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            // The result is the DAL's UpdateRow bool when validation passes, otherwise false.
            return blnRetValue;
        }

        /// <summary>
        /// Transaction form of UpdateRow. rcnn and rtrn are ref parameters passed straight on, so
        /// if the DAL assigns a new connection or transaction the caller's variables see it.
        /// </summary>
        public bool UpdateRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            // The (D)ata (A)ccess (L)ayer class.
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();
            clsDefaultCompanyValidate objDefaultCompanyValidate = new clsDefaultCompanyValidate();

            try
            {
                // Perform the compulsory fields check and the validations. If that's OK then.....
                if (objDefaultCompanyValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage) == true)
                {
                    // Update the existing record.
                    blnRetValue = objDALDefaultCompany.UpdateRow(vdrDefaultCompany, ref rcnn, ref rtrn);
                }
                else
                    blnRetValue = false;
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Saves without the validator. rlsBLLMessage is accepted, but nothing in this method adds
        /// to it, so a false result carries no messages from here.
        /// </summary>
        public bool SaveRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            // The (D)ata (A)ccess (L)ayer class.
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            // Key test example: a lngPKDefaultCompany of 42 goes to UpdateRow and
            // rintPKRowJustInserted is left as passed. A key of 0 or -5 goes to InsertRow, which
            // returns the new key through that parameter.
            try
            {
                // If this object has a primary key field filled with a positive value then go to the Update method.
                if (vdrDefaultCompany.lngPKDefaultCompany > 0)
                {
                    // The update path never writes rintPKRowJustInserted, so after an update it
                    // does not hold the saved row's key unless the caller set it.
                    blnRetValue = objDALDefaultCompany.UpdateRow(vdrDefaultCompany);
                }
                else
                {
                    // Otherwise Insert the new row.
                    blnRetValue = objDALDefaultCompany.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Transaction form of SaveRow, with the same key test and no validation. Both branches
        /// pass rcnn and rtrn on, so either write runs inside the caller's transaction.
        /// </summary>
        public bool SaveRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            // The (D)ata (A)ccess (L)ayer class.
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                // If this object has a primary key field filled with a positive value then go to the Update method.
                if (vdrDefaultCompany.lngPKDefaultCompany > 0)
                {
                    // A positive key sends the row to UpdateRow. No existence check is made here,
                    // so if no stored row has that key the outcome is whatever the DAL returns.
                    blnRetValue = objDALDefaultCompany.UpdateRow(vdrDefaultCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    // Otherwise Insert the new row.
                    blnRetValue = objDALDefaultCompany.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Passes vintFK to SelectByFKBankAccount, which fills the caller's table. No range check
        /// is made, so zero or negative values reach the DAL unchanged.
        /// </summary>
        public bool GetRowsByFKBankAccount(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKBankAccount(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Same shape as GetRowsByFKBankAccount, using the pay frequency lookup. rdtDefaultCompany
        /// is passed by ref, so the DAL may replace the table the caller holds.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKLUPayFrequency(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Delegates to SelectByFKLUBACSFileFormat. The bool is the DAL's, and errors come back as
        /// rethrown exceptions rather than false.
        /// </summary>
        public bool GetRowsByFKLUBACSFileFormat(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKLUBACSFileFormat(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Delegates to SelectByFKLUCHAPSFileFormat with vintFK as given; nothing here filters or
        /// sorts the returned rows.
        /// </summary>
        public bool GetRowsByFKLUCHAPSFileFormat(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKLUCHAPSFileFormat(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Contact lookup through SelectByFKContact, on a new DAL object made for this call only.
        /// </summary>
        public bool GetRowsByFKContact(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKContact(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Fills the caller's table through SelectByFKPayslipReport; the result is that call's bool
        /// unchanged.
        /// </summary>
        public bool GetRowsByFKPayslipReport(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKPayslipReport(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Tax district lookup via SelectByFKTaxDistrict, with no check of vintFK before the call.
        /// </summary>
        public bool GetRowsByFKTaxDistrict(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKTaxDistrict(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Delegates to SelectByFKLUPaymentMethod. Like the other lookups, it has no transaction
        /// overload and relies on the DAL's own connection handling.
        /// </summary>
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKLUPaymentMethod(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Pension scheme type lookup through SelectByFKLUPensionSchemeType, passing vintFK and the
        /// table straight on.
        /// </summary>
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKLUPensionSchemeType(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Delegates to SelectByFKLUNICode. The method adds nothing beyond the DAL call and the
        /// exception rethrow.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKLUNICode(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Section lookup via SelectByFKSection, the last of the foreign key getters, all of which
        /// share this exact pattern.
        /// </summary>
        public bool GetRowsByFKSection(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.SelectByFKSection(vintFK, ref rdtDefaultCompany);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Deletes through DeleteByFKBankAccount with no validation, no confirmation and no
        /// transaction overload. Which rows go is decided by the DAL from vintFK.
        /// </summary>
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKBankAccount(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Pay frequency form of the foreign key delete; the bool is DeleteByFKLUPayFrequency's
        /// result unchanged.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Calls DeleteByFKLUBACSFileFormat with vintFK as given, so a zero or negative value is
        /// not stopped here.
        /// </summary>
        public bool DeleteRowsByFKLUBACSFileFormat(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKLUBACSFileFormat(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Delegates to DeleteByFKLUCHAPSFileFormat; an SQL error is rethrown rather than reported
        /// as false.
        /// </summary>
        public bool DeleteRowsByFKLUCHAPSFileFormat(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKLUCHAPSFileFormat(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Contact form of the foreign key delete, run through DeleteByFKContact on a DAL object
        /// made for this call.
        /// </summary>
        public bool DeleteRowsByFKContact(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKContact(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Delegates to DeleteByFKPayslipReport. No rows are read first, so the caller gets no list
        /// of what was removed.
        /// </summary>
        public bool DeleteRowsByFKPayslipReport(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKPayslipReport(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Tax district delete via DeleteByFKTaxDistrict, with the same rethrow handling as every
        /// other method in the class.
        /// </summary>
        public bool DeleteRowsByFKTaxDistrict(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKTaxDistrict(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Calls DeleteByFKLUPaymentMethod and returns its bool; no validator runs for deletes in
        /// this class.
        /// </summary>
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Pension scheme type delete through DeleteByFKLUPensionSchemeType, with vintFK passed
        /// unchanged.
        /// </summary>
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Delegates to DeleteByFKLUNICode. As with the other deletes, the caller cannot supply a
        /// connection or transaction.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Section delete via DeleteByFKSection, the last foreign key delete; its result and error
        /// handling match the ones above.
        /// </summary>
        public bool DeleteRowsByFKSection(int vintFK)
        {
            bool blnRetValue = true;
            clsDALDefaultCompany objDALDefaultCompany = new clsDALDefaultCompany();

            try
            {
                blnRetValue = objDALDefaultCompany.DeleteByFKSection(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            // Reached only when no exception was thrown, so the value returned is the DAL's own
            // result.
            return blnRetValue;
        }
    }
}
