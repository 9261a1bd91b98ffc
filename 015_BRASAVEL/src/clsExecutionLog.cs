/*
 * Business-layer access to execution log rows. Each public method creates its own
 * clsDALExecutionLog, makes one data-access call, and returns that call's boolean result; every
 * exception is rethrown to the caller. InsertRow and UpdateRow first run clsExecutionLogValidate
 * and reach the data layer only if validation passes. The overloads that take a connection and
 * transaction pass them by ref to the data layer, so the write runs inside the caller's unit of
 * work. The string form of SaveRow and IsExecutionCodeInExecutionLog work on execution codes: the
 * first records a code with a timestamp, the second scans the stored rows for an exact match. No
 * state is kept between calls.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    public class clsExecutionLog
    {
        /// <summary>
        /// Fills rdtExecutionLog with the row keyed by vintPK by handing both to
        /// clsDALExecutionLog.SelectRow. The table is passed by ref, so the caller sees whatever
        /// the data layer loads, and the return value is SelectRow's own flag.
        /// </summary>
        public bool GetExecutionLogRow(int vintPK,
                    ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            // Both catch blocks rethrow, so SQL and other failures reach the caller as exceptions
            // rather than as a false return. A false result can therefore only come from the
            // data-access call.
            try
            {
                blnSuccessful = objDALExecutionLog.SelectRow(vintPK,
                    ref rdtExecutionLog);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Passes rdtExecutionLog to SelectRows with no key or filter and returns that call's flag
        /// unchanged.
        /// </summary>
        public bool GetExecutionLogRows(
                    ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            try
            {
                blnSuccessful = objDALExecutionLog.SelectRows(
                    ref rdtExecutionLog);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Deletes by the row's own key vintPK through DeleteRow; success is exactly what DeleteRow
        /// reports, and SQL errors are rethrown.
        /// </summary>
        public bool DeleteExecutionLogRow(int vintPK)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog =
                new clsDALExecutionLog();
            try
            {
                blnSuccessful = objDALExecutionLog.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Takes no key or filter and forwards straight to DeleteRows, returning its flag.
        /// </summary>
        public bool DeleteExecutionLogRows()
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog =
                new clsDALExecutionLog();
            try
            {
                blnSuccessful = objDALExecutionLog.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Validation comes first. ValidateExecutionLog receives rlsBLLMessage by ref, and when it
        /// returns false the data layer is never called. In that case the method returns false and
        /// leaves rintPKRowJustInserted as the caller passed it.
        /// </summary>
        public bool InsertRow(dstExecutionLog.tblExecutionLogRow vdrExecutionLog,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            clsExecutionLogValidate objValidate = new clsExecutionLogValidate();

            try
            {
                if (objValidate.ValidateExecutionLog(vdrExecutionLog,
                    ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed on by ref, so the key the data layer reports
                    // for the new row lands in the caller's variable.
                    blnSuccessful = objDALExecutionLog.InsertRow(vdrExecutionLog,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Same validate-then-insert flow, but the insert runs on the caller's rcnn and rtrn.
        /// Nothing here commits, rolls back or closes them; that remains with the caller that
        /// opened them.
        /// </summary>
        public bool InsertRow(dstExecutionLog.tblExecutionLogRow vdrExecutionLog,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage,
                    ref System.Data.SqlClient.SqlConnection rcnn,
                    ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            clsExecutionLogValidate objValidate = new clsExecutionLogValidate();

            try
            {
                if (objValidate.ValidateExecutionLog(vdrExecutionLog,
                    ref rlsBLLMessage))
                {
                    blnSuccessful = objDALExecutionLog.InsertRow(vdrExecutionLog,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Validates the row and, only if that passes, writes it through the data layer's
        /// UpdateRow. No key is passed separately, so the row itself must carry the identity of the
        /// record to change.
        /// </summary>
        public bool UpdateRow(dstExecutionLog.tblExecutionLogRow vdrExecutionLog,
                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            clsExecutionLogValidate objValidate = new clsExecutionLogValidate();
            try
            {
                if (objValidate.ValidateExecutionLog(vdrExecutionLog, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALExecutionLog.UpdateRow(vdrExecutionLog);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Transactional form of UpdateRow. Validation is identical, and the update is handed the
        /// caller's connection and transaction by ref. This method neither commits nor closes them.
        /// </summary>
        public bool UpdateRow(dstExecutionLog.tblExecutionLogRow vdrExecutionLog,
                    ref List<clsBLLMessage> rlsBLLMessage,
                    ref System.Data.SqlClient.SqlConnection rcnn,
                    ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            clsExecutionLogValidate objValidate = new clsExecutionLogValidate();
            try
            {
                if (objValidate.ValidateExecutionLog(vdrExecutionLog, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALExecutionLog.UpdateRow(vdrExecutionLog,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Chooses between insert and update from lngPKExecutionLog. For example, a row with key 0
        /// goes to the data layer's InsertRow and fills rintPKRowJustInserted. A row with key 42
        /// goes to UpdateRow, and rintPKRowJustInserted is not touched.
        /// </summary>
        public bool SaveRow(dstExecutionLog.tblExecutionLogRow vdrExecutionLog,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDAL = new clsDALExecutionLog();
            try
            {
                // Any key above zero counts as an existing row; zero and negative keys are treated
                // as new.
                if (vdrExecutionLog.lngPKExecutionLog > 0)
                {
                    blnSuccessful = objDAL.UpdateRow(vdrExecutionLog);
                }
                else
                {
                    blnSuccessful = objDAL.InsertRow(vdrExecutionLog,
                        ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Same key-based choice as the overload above, but both branches run on the caller's rcnn
        /// and rtrn, so the save joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstExecutionLog.tblExecutionLogRow vdrExecutionLog,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage,
                    ref System.Data.SqlClient.SqlConnection rcnn,
                    ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDAL = new clsDALExecutionLog();
            try
            {
                if (vdrExecutionLog.lngPKExecutionLog > 0)
                {
                    blnSuccessful = objDAL.UpdateRow(vdrExecutionLog, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = objDAL.InsertRow(vdrExecutionLog,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Forwards vintFK to SelectByFKUser, which receives rdtExecutionLog by ref to fill; the
        /// returned flag is that call's.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK,
                    ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            try
            {
                blnSuccessful = objDALExecutionLog.SelectByFKUser(vintFK,
                    ref rdtExecutionLog);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Forwards vintFK to DeleteByFKUser and returns its flag. Unlike DeleteExecutionLogRow,
        /// the value here goes to the FK-based delete, not the delete by the row's own key.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog =
                new clsDALExecutionLog();
            try
            {
                blnSuccessful = objDALExecutionLog.DeleteByFKUser(vintFK);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Reports whether any stored row carries exactly this execution code. All rows are loaded
        /// into a local table and compared one by one with ==, an ordinal, case-sensitive match.
        /// Example: with stored codes A1 and B2, the argument B2 gives true and b2 gives false.
        /// </summary>
        public bool IsExecutionCodeInExecutionLog(string strExecutionCode)
        {
            // Starts at false, so an empty table or a false from SelectRows both yield false.
            bool blnSuccessful = false;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            dstExecutionLog.tblExecutionLogDataTable dtExecutionLog =
                new dstExecutionLog.tblExecutionLogDataTable();
            try
            {
                if (objDALExecutionLog.SelectRows(ref dtExecutionLog))
                {
                    foreach (dstExecutionLog.tblExecutionLogRow drExecutionLog in dtExecutionLog)
                    {
                        // Once a match sets the flag, later rows never reset it, so the result is
                        // true if any row matches.
                        if (drExecutionLog.strExecutionCode == strExecutionCode)
                        {
                            blnSuccessful = true;
                        }
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Records a new execution code by building a row, stamping it with the current time and
        /// inserting it directly through the data layer. The new key is returned in
        /// rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(string strExecutionCode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALExecutionLog objDALExecutionLog = new clsDALExecutionLog();
            dstExecutionLog.tblExecutionLogDataTable dtExecutionLog =
                new dstExecutionLog.tblExecutionLogDataTable();
            try
            {
                // The row is created from dtExecutionLog but never added to it; it only carries
                // the values for InsertRow.
                dstExecutionLog.tblExecutionLogRow drExecutionLog =
                    dtExecutionLog.NewtblExecutionLogRow();
                // DateTime.Now is local machine time, so dtmCreated follows the clock and time
                // zone of the machine running this code.
                DateTime dtmNow = System.DateTime.Now;
                // Only strExecutionCode and dtmCreated are set; every other column keeps whatever
                // value the new row starts with.
                drExecutionLog.strExecutionCode = strExecutionCode;
                drExecutionLog.dtmCreated = dtmNow;
                blnSuccessful = objDALExecutionLog.InsertRow(drExecutionLog,
                    ref rintPKRowJustInserted);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
    }
}
