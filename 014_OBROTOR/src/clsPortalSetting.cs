/*
 * Wraps data-access calls for portal-setting rows in a business layer: each method builds a fresh
 * clsDALPortalSetting, forwards its arguments and returns that call's bool. Writes that carry a
 * row first run clsPortalSettingValidate.ValidatePortalSetting and reach the database only when it
 * returns true, leaving any reasons in the caller's message list. On an exception, both catch
 * blocks set the local result to false and rethrow, so that false never reaches the caller, who
 * gets the exception instead. Overloads taking a SqlConnection and SqlTransaction hand them
 * straight to the data layer, so several writes can share one transaction.
 */
using System;
using System.Data.SqlClient;
namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so an instance carries no state between calls and its methods need no
    /// particular order.
    /// </summary>
    public class clsPortalSetting
    {
        /// <summary>
        /// Looks up one row by its key. The table is passed by ref so the data layer can fill or
        /// replace the caller's table, and the result is whatever SelectRow reports.
        /// </summary>
        public bool GetPortalSettingRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {
            // Starts as true but is always overwritten by the data-layer call or skipped by a
            // rethrow, so this initial value is never what gets returned.
            bool functionReturnValue = true;
            // Built before the try, so a failure while constructing it propagates without passing
            // through the catch blocks below.
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.SelectRow(vintPK, ref rdtPortalSetting);
            }
            catch (SqlException Exc)
            {
                // Setting false here does not reach the caller, because the next line rethrows.
                // The SqlException branch and the general Exception branch behave the same.
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Fetches into the caller's table whatever SelectRows returns; no key or filter is passed
        /// from here.
        /// </summary>
        public bool GetPortalSettingRows(ref DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.SelectRows(ref rdtPortalSetting);
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Deletes by key and returns DeleteRow's result, with no validation and no message list on
        /// this path.
        /// </summary>
        public bool DeletePortalSettingRow(int vintPK)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.DeleteRow(vintPK);
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Takes no key or filter, so which rows are removed is decided entirely by DeleteRows in
        /// the data layer.
        /// </summary>
        public bool DeletePortalSettingRows()
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.DeleteRows();
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Validates, then inserts without a caller transaction. On success the data layer writes
        /// the new key into rintPKRowJustInserted; when validation fails, that argument keeps the
        /// value the caller passed.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {

            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();
            try
            {
                // ValidatePortalSetting may add entries to rlsBLLMessage, which is passed by ref
                // so the caller sees them. A false result skips the insert entirely.
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    functionReturnValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure comes back as false with no exception, so a caller must
                    // read rlsBLLMessage to tell it apart from a false returned by the data layer.
                    functionReturnValue = false;
                }
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Same as the other InsertRow but runs on the caller's connection and transaction. Nothing
        /// here commits, rolls back or closes them, so after a false or an exception that choice
        /// stays with the caller.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();
            try
            {
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    functionReturnValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    functionReturnValue = false;
                }
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Validates, then updates the row without a caller transaction. Unlike InsertRow it has no
        /// key out-parameter, and a validation failure returns false without touching the database.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {

            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();
            try
            {
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    functionReturnValue = objDALPortalSetting.UpdateRow(vdrPortalSetting);
                }
                else
                {
                    functionReturnValue = false;
                }
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Transactional update: rcnn and rtrn go unchanged to the data layer, so this update can
        /// join other writes that the caller commits or rolls back as one unit.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();
            try
            {
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    functionReturnValue = objDALPortalSetting.UpdateRow(vdrPortalSetting, ref rcnn, ref rtrn);
                }
                else
                {
                    functionReturnValue = false;
                }
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// For a row whose lngPKPortalSetting is 0, the call goes to InsertRow, which sets
        /// rintPKRowJustInserted. For a key of 17 it goes to UpdateRow, and rintPKRowJustInserted
        /// is left as passed in.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                // A key above zero is taken to mean an existing row, so zero or a negative key
                // inserts. Like InsertRow and UpdateRow, SaveRow runs ValidatePortalSetting
                // first; when it fails, nothing is written and the reasons go to rlsBLLMessage.
                clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();
                if (!objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    functionReturnValue = false;
                }
                else if (vdrPortalSetting.lngPKPortalSetting > 0)
                {
                    functionReturnValue = objDALPortalSetting.UpdateRow(vdrPortalSetting);
                }
                else
                {
                    functionReturnValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// A caller can run several transactional calls on the same rcnn and rtrn and commit only
        /// if each returned true, since a false here rolls nothing back by itself.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                // Same key test and validation gate as the non-transactional SaveRow.
                // The caller owns rcnn and rtrn and decides whether to commit or roll back.
                clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();
                if (!objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    functionReturnValue = false;
                }
                else if (vdrPortalSetting.lngPKPortalSetting > 0)
                {
                    functionReturnValue = objDALPortalSetting.UpdateRow(vdrPortalSetting, ref rcnn, ref rtrn);
                }
                else
                {
                    functionReturnValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Forwards the foreign-key value unchanged to SelectByFKAEContact and returns its result.
        /// No check is made here that vintFK is positive.
        /// </summary>
        public bool GetRowsByFKAEContact(int vintFK, ref DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.SelectByFKAEContact(vintFK, ref rdtPortalSetting);
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Credential counterpart of GetRowsByFKAEContact. The caller's table is passed by ref so
        /// SelectByFKCredential can fill it.
        /// </summary>
        public bool GetRowsByFKCredential(int vintFK, ref DORVAVO.Datasets.Standard.dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.SelectByFKCredential(vintFK, ref rdtPortalSetting);
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Forwards vintFK to DeleteByFKAEContact. Like the other deletes, it skips validation and
        /// takes no message list.
        /// </summary>
        public bool DeleteRowsByFKAEContact(int vintFK)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.DeleteByFKAEContact(vintFK);
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Takes no connection or transaction, so a caller cannot enlist this delete in its own
        /// transaction through this signature.
        /// </summary>
        public bool DeleteRowsByFKCredential(int vintFK)
        {
            bool functionReturnValue = true;
            DORVAVO.clsDALPortalSetting objDALPortalSetting = new DORVAVO.clsDALPortalSetting();
            try
            {
                functionReturnValue = objDALPortalSetting.DeleteByFKCredential(vintFK);
            }
            catch (SqlException Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                functionReturnValue = false;
                throw Exc;
            }
            return functionReturnValue;
        }
    }
}
