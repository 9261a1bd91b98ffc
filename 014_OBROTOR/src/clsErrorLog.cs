/*
 * Business-layer wrapper over clsDALErrorLog for reading, deleting, inserting and updating
 * error-log rows. Each method builds a fresh data-access object, so the class holds no state
 * between calls. Insert and update run clsErrorLogValidate.ValidateErrorLog first and reach the
 * database only when it returns true, leaving any validator messages in the caller's list. SaveRow
 * picks insert or update from the row's key. Overloads that take a SqlConnection and
 * SqlTransaction hand them to the data layer so the work runs inside the caller's transaction, and
 * every method rethrows exceptions rather than turning them into a false result.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsErrorLog
    {
        #region Query Methods For ErrorLog - Select

        /// <summary>
        /// Fills the caller's table by ref with the row for key vintPK. The bool is whatever
        /// clsDALErrorLog.SelectRow returns, and any exception goes up to the caller.
        /// </summary>
        public bool GetErrorLogRow(int vintPK, ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
        {
            bool blnRetVal = true; clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            try { blnRetVal = objDALErrorLog.SelectRow(vintPK, ref rdtErrorLog); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Takes no key, so which rows end up in rdtErrorLog is decided entirely by the DAL's
        /// SelectRows.
        /// </summary>
        public bool GetErrorLogRows(ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
        {
            bool blnRetVal = true; clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            try { blnRetVal = objDALErrorLog.SelectRows(ref rdtErrorLog); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        #endregion Query Methods For ErrorLog - Select
 
        #region Query Methods For ErrorLog - Delete

        /// <summary>
        /// Deletes by key through the DAL without running any validation, and returns the DAL's own
        /// result.
        /// </summary>
        public bool DeleteErrorLogRow(int vintPK)
        {
            bool blnRetVal = true; clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            try { blnRetVal = objDALErrorLog.DeleteRow(vintPK); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Takes no key or filter and passes straight to DeleteRows, so the rows removed are
        /// whatever that DAL method removes.
        /// </summary>
        public bool DeleteErrorLogRows()
        {
            bool blnRetVal = true; clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            try { blnRetVal = objDALErrorLog.DeleteRows(); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        #endregion Query Methods For ErrorLog - Delete

        #region Query Methods For ErrorLog - Insert

        /// <summary>
        /// Validation comes first. If ValidateErrorLog returns false, the method returns false
        /// without touching the database, and rlsBLLMessage holds whatever the validator added. On
        /// success, rintPKRowJustInserted is handed to the DAL insert, which is where the new key
        /// comes from.
        /// </summary>
        public bool InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            clsErrorLogValidate objErrorLogValidate = new clsErrorLogValidate();
            try
            {
                if (objErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage))
                {
                    blnRetVal = objDALErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted);
                }
                else { blnRetVal = false; }
            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Same flow as the other InsertRow, but the insert runs on the caller's connection and
        /// transaction. This method neither commits, rolls back nor closes them, so the outcome
        /// stays with the caller.
        /// </summary>
        public bool InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            clsErrorLogValidate objErrorLogValidate = new clsErrorLogValidate();
            try
            {
                if (objErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage))
                {
                    blnRetVal = objDALErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else { blnRetVal = false; }
            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        #endregion Query Methods For ErrorLog - Insert

        #region Query Methods For ErrorLog - Update

        /// <summary>
        /// Validates first, then hands the row to the DAL update. A false validation result stops
        /// before any database call.
        /// </summary>
        public bool UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            clsErrorLogValidate objErrorLogValidate = new clsErrorLogValidate();
            try
            {
                if (objErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage))
                {
                    blnRetVal = objDALErrorLog.UpdateRow(vdrErrorLog); ;
                }
                else { blnRetVal = false; }
            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Transactional form of UpdateRow. The caller's connection and transaction are passed
        /// through untouched and are not committed here.
        /// </summary>
        public bool UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            clsErrorLogValidate objErrorLogValidate = new clsErrorLogValidate();
            try
            {
                if (objErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage))
                {
                    blnRetVal = objDALErrorLog.UpdateRow(vdrErrorLog, ref rcnn, ref rtrn); ;
                }
                else { blnRetVal = false; }
            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Chooses the operation from lngPKErrorLog. A key above zero, say 42, updates that row,
        /// while 0 or a negative value inserts and passes rintPKRowJustInserted to the DAL. Unlike
        /// InsertRow and UpdateRow, this path calls no validator, so the row reaches the DAL as
        /// given.
        /// </summary>
        public bool SaveRow(dstErrorLog.tblErrorLogRow vdrErrorLog,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true; clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            try
            {
                if (vdrErrorLog.lngPKErrorLog > 0) { blnRetVal = objDALErrorLog.UpdateRow(vdrErrorLog); }
                else { blnRetVal = objDALErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted); }
            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Transactional form of SaveRow with the same key test. It uses the caller's connection
        /// and transaction for whichever of update or insert is chosen.
        /// </summary>
        public bool SaveRow(dstErrorLog.tblErrorLogRow vdrErrorLog,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true; clsDALErrorLog objDALErrorLog = new clsDALErrorLog();
            try
            {
                if (vdrErrorLog.lngPKErrorLog > 0) { blnRetVal = objDALErrorLog.UpdateRow(vdrErrorLog, ref rcnn, ref rtrn); }
                else { blnRetVal = objDALErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted, ref rcnn, ref rtrn); }
            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        #endregion Query Methods For ErrorLog - Update
    }
}
