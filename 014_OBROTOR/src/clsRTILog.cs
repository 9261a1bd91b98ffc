/*
 * Forms the business layer for RTI log rows: every method creates a fresh clsDALRTILog, forwards
 * its arguments and returns the DAL's bool, so the class keeps no state between calls. InsertRow
 * and UpdateRow first run clsRTILogValidate on the row and reach the DAL only when it returns
 * true. SaveRow picks update or insert from the row's key. Overloads taking a SqlConnection and
 * SqlTransaction pass them through by reference, and this class never opens, commits, rolls back
 * or closes them. Exceptions are rethrown, so failures reach callers as exceptions rather than as
 * a false result.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsRTILog
    {
        #region Select methods

        /// <summary>
        /// Fetches one row by key into the caller's table. The table is passed by ref, so the DAL
        /// may fill it or assign a different table object, and the caller sees either change.
        /// </summary>
        public bool GetRTILogRow(int vintPK, ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            // blnRtn starts true and is replaced by the DAL's result, so on the normal path the
            // method reports exactly what SelectRow returned.
            bool blnRtn = true;
            // A new DAL object is made for each call and none is cached in a field, so separate
            // calls share nothing through this class.
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectRow(vintPK, ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Works the same as GetRTILogRow but passes no key, forwarding only the table reference to
        /// the DAL's SelectRows.
        /// </summary>
        public bool GetRTILogRows(ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectRows(ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Delete methods

        /// <summary>
        /// vintPK reaches the DAL unchanged, including 0 or a negative value. The bool result is
        /// whatever DeleteRow reports.
        /// </summary>
        public bool DeleteRTILogRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteRow(vintPK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Passes no key or filter to the DAL's DeleteRows, so which rows are removed is decided
        /// entirely there.
        /// </summary>
        public bool DeleteRTILogRows()
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteRows();
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Insert methods

        /// <summary>
        /// Validate-then-insert path. If ValidateRTILog returns false, the DAL is never called and
        /// the method returns false. In that case rintPKRowJustInserted keeps the value the caller
        /// passed in.
        /// </summary>
        public bool InsertRow(dstRTILog.tblRTILogRow vdrRTILog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            clsRTILogValidate objRTILogValidate = new clsRTILogValidate();
            try
            {
                // The validator receives the same list reference the caller passed. Any messages
                // it adds are therefore visible to the caller after return, whether the result is
                // true or false.
                if (objRTILogValidate.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is handed to the DAL by ref, so any key the DAL writes
                    // there reaches the caller directly.
                    blnRtn = objDALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Same validate-then-insert path, but the DAL call also receives the caller's connection
        /// and transaction, both by ref. This method itself does none of opening, committing or
        /// rolling back, so the state of rcnn and rtrn after the call depends only on the caller
        /// and the DAL.
        /// </summary>
        public bool InsertRow(dstRTILog.tblRTILogRow vdrRTILog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            clsRTILogValidate objRTILogValidate = new clsRTILogValidate();
            try
            {
                // A false result here skips the DAL entirely, so nothing is written inside the
                // caller's transaction for this row.
                if (objRTILogValidate.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
                {
                    blnRtn = objDALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Update methods

        /// <summary>
        /// Validate-then-update without a transaction. A failed validation returns false before the
        /// DAL is touched.
        /// </summary>
        public bool UpdateRow(dstRTILog.tblRTILogRow vdrRTILog, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            clsRTILogValidate objRTILogValidate = new clsRTILogValidate();
            try
            {
                if (objRTILogValidate.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
                {
                    // The DAL's UpdateRow result becomes the method's result.
                    blnRtn = objDALRTILog.UpdateRow(vdrRTILog);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional form of UpdateRow: it uses the same validation gate and forwards rcnn and
        /// rtrn by ref to the DAL update.
        /// </summary>
        public bool UpdateRow(dstRTILog.tblRTILogRow vdrRTILog, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            clsRTILogValidate objRTILogValidate = new clsRTILogValidate();
            try
            {
                if (objRTILogValidate.ValidateRTILog(vdrRTILog, ref rlsBLLMessage))
                {
                    blnRtn = objDALRTILog.UpdateRow(vdrRTILog, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Insert/Update

        /// <summary>
        /// Chooses between update and insert from the row's key and calls the DAL directly, without
        /// calling clsRTILogValidate first.
        /// </summary>
        public bool SaveRow(dstRTILog.tblRTILogRow vdrRTILog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                // A key above zero sends the row to UpdateRow: lngPKRTILog 42 is updated, while 0
                // or -1 is inserted. On the update branch rintPKRowJustInserted is not touched, so
                // it does not carry a new key back.
                if (vdrRTILog.lngPKRTILog > 0)
                {                    
                    blnRtn = objDALRTILog.UpdateRow(vdrRTILog);
                }
                else
                {
                    // Only this branch gives the DAL a chance to set rintPKRowJustInserted.
                    blnRtn = objDALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional SaveRow using the same key test. Both branches receive the caller's
        /// connection and transaction by ref.
        /// </summary>
        public bool SaveRow(dstRTILog.tblRTILogRow vdrRTILog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                // Example: key 7 takes the update branch with rcnn and rtrn; key 0 takes the
                // insert branch, which also gets rintPKRowJustInserted.
                if (vdrRTILog.lngPKRTILog > 0)
                {
                    blnRtn = objDALRTILog.UpdateRow(vdrRTILog, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDALRTILog.InsertRow(vdrRTILog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Other Methods

        /// <summary>
        /// Loads the company's pending submissions for one correlation ID.
        /// </summary>
        public bool GetRowsRTILogPendingSubmissions(ref List<DORVAVO.Lists.StoredProcedure.RTILogPendingSubmissions> rlsRTILogPendingSubmissions, int vlngFKCompany, string vstrCorrelationID)
        {
            // The company key and correlation ID reach the DAL unchanged; a null or empty ID is
            // not filtered out here. The results come back through the list passed by ref, which
            // the DAL may fill or replace.
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectRowsRTILogPendingSubmissions(ref rlsRTILogPendingSubmissions, vlngFKCompany, vstrCorrelationID);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Loads rows for one company key into the caller's table through SelectByFKCompany. The
        /// lookups that follow for division, department, location, employee and pay frequency work
        /// the same way, each calling its own DAL method with vintFK unchanged.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectByFKCompany(vintFK, ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Division variant; vintFK is passed through unchecked, so a key of 0 yields whatever the
        /// DAL returns for it.
        /// </summary>
        public bool GetRowsByFKDivision(int vintFK, ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectByFKDivision(vintFK, ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Department variant of the lookup, forwarding to SelectByFKDepartment.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectByFKDepartment(vintFK, ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Location variant of the lookup, forwarding to SelectByFKLocation.
        /// </summary>
        public bool GetRowsByFKLocation(int vintFK, ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectByFKLocation(vintFK, ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Employee variant of the lookup, forwarding to SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectByFKEmployee(vintFK, ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Pay-frequency variant, forwarding the int key to SelectByFKLUPayFrequency.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstRTILog.tblRTILogDataTable rdtRTILog)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.SelectByFKLUPayFrequency(vintFK, ref rdtRTILog);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Hands the company key to DeleteByFKCompany, which decides which rows are removed; the
        /// bool is its result. The delete methods that follow differ only in which DAL method they
        /// call.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Division variant of the keyed delete, calling DeleteByFKDivision with vintFK unchanged.
        /// </summary>
        public bool DeleteRowsByFKDivision(int vintFK)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteByFKDivision(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Department variant of the keyed delete, calling DeleteByFKDepartment.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Location variant of the keyed delete, calling DeleteByFKLocation.
        /// </summary>
        public bool DeleteRowsByFKLocation(int vintFK)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteByFKLocation(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Employee variant of the keyed delete, calling DeleteByFKEmployee.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Pay-frequency variant of the keyed delete, calling DeleteByFKLUPayFrequency.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnRtn = true;
            clsDALRTILog objDALRTILog = new clsDALRTILog();
            try
            {
                blnRtn = objDALRTILog.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

    }
}
