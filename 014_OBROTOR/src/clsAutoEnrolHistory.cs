/*
 * Wraps clsDALAutoEnrolHistory for auto-enrolment history rows. Each data method creates its own
 * DAL object, forwards the call and returns the DAL's bool, with results delivered through ref
 * tables, rows or keys. InsertRow and UpdateRow run clsAutoEnrolHistoryValidate first, which fills
 * the caller's message list, and reach the DAL only when it passes; overloads taking a
 * SqlConnection and SqlTransaction send the write through those. The other methods read an
 * employee's history to find the latest entry, map an entry type to an enrolled flag, or test for
 * a termination inside a pay reference period. The class holds no fields, so calls need no set
 * order, and caught exceptions are rethrown rather than turned into false.
 */
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using static QUAVOLIX.Datasets.Standard.dstAutoEnrolHistory;
using DraleRix.AutoEnrolment;
using DraleRix;
using Activities = DraleRix.AutoEnrolment.Enums.Activities;

namespace OBROTOR
{
    public class clsAutoEnrolHistory
    {
        /// <summary>
        /// Fills rdtAutoEnrolHistory through the DAL's SelectRow for key vintPK and returns its
        /// result; both catch clauses rethrow, so a database error reaches the caller as an
        /// exception, not as false.
        /// </summary>
        public bool GetAutoEnrolHistoryRow(int vintPK, ref tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.SelectRow(vintPK, ref rdtAutoEnrolHistory);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Fills rdtAutoEnrolHistory with whatever the DAL's SelectRows returns; no filter is
        /// applied at this level.
        /// </summary>
        public bool GetAutoEnrolHistoryRows(ref tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.SelectRows(ref rdtAutoEnrolHistory);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Deletes by key vintPK through the DAL and returns the DAL's result as it is.
        /// </summary>
        public bool DeleteAutoEnrolHistoryRow(int vintPK)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.DeleteRow(vintPK);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// No key or filter is passed to DeleteRows, so the caller gets whatever scope of deletion
        /// the DAL applies to the whole set.
        /// </summary>
        public bool DeleteAutoEnrolHistoryRows()
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.DeleteRows();
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Validation comes first: when clsAutoEnrolHistoryValidate returns false the DAL is never
        /// called, false is returned, and the reasons are whatever the validator put into
        /// rlsBLLMessage. On success rintPKRowJustInserted goes to the DAL by reference, where it
        /// can be set.
        /// </summary>
        public bool InsertRow(tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var objBLL = new clsAutoEnrolHistoryValidate();

            try
            {
                if (objBLL.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    varRetVal = objDAL.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted);
                }

                else
                {
                    // A failed validation is reported as false, not as an exception, so callers
                    // must check both the return value and rlsBLLMessage.
                    varRetVal = false;
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Same validate-then-insert flow as above, but the DAL write runs on the caller's rcnn and
        /// rtrn; this method neither opens, commits nor rolls them back.
        /// </summary>
        public bool InsertRow(tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var objBLL = new clsAutoEnrolHistoryValidate();

            try
            {
                if (objBLL.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    varRetVal = objDAL.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

                else
                {
                    varRetVal = false;
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Validates, then updates through the DAL; a failed validation skips the update and
        /// returns false with the messages left in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var objBLL = new clsAutoEnrolHistoryValidate();

            try
            {
                if (objBLL.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    varRetVal = objDAL.UpdateRow(vdrAutoEnrolHistory);
                }

                else
                {
                    varRetVal = false;
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the update runs on rcnn and rtrn, and committing or
        /// rolling back stays with the caller.
        /// </summary>
        public bool UpdateRow(tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var objBLL = new clsAutoEnrolHistoryValidate();

            try
            {
                if (objBLL.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    varRetVal = objDAL.UpdateRow(vdrAutoEnrolHistory, ref rcnn, ref rtrn);
                }

                else
                {
                    varRetVal = false;
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Chooses the write by key alone: lngPKAutoEnrolHistory above zero updates, zero or below
        /// inserts, so a key of 17 updates row 17 and a key of 0 inserts. The DAL is called
        /// directly here, without clsAutoEnrolHistoryValidate.
        /// </summary>
        public bool SaveRow(tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                if (vdrAutoEnrolHistory.lngPKAutoEnrolHistory > 0)
                {
                    varRetVal = objDAL.UpdateRow(vdrAutoEnrolHistory);
                }
                else
                {
                    // Only this branch passes rintPKRowJustInserted to the DAL, so after an update
                    // it keeps the value the caller sent in.
                    varRetVal = objDAL.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Same key-based choice as the SaveRow above, with both branches running on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                if (vdrAutoEnrolHistory.lngPKAutoEnrolHistory > 0)
                {
                    varRetVal = objDAL.UpdateRow(vdrAutoEnrolHistory, ref rcnn, ref rtrn);
                }
                else
                {
                    varRetVal = objDAL.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Fills rdtAutoEnrolHistory with the rows the DAL's SelectByFKEmployee returns for
        /// employee key vintFK.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.SelectByFKEmployee(vintFK, ref rdtAutoEnrolHistory);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Fills rdtAutoEnrolHistory with the rows the DAL's SelectByFKpay returns for vintFK.
        /// </summary>
        public bool GetRowsByFKpay(int vintFK, ref tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.SelectByFKpay(vintFK, ref rdtAutoEnrolHistory);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Deletes through the DAL's DeleteByFKEmployee and returns its result.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.DeleteByFKEmployee(vintFK);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Same pattern as DeleteRowsByFKEmployee, keyed through the DAL's DeleteByFKpay.
        /// </summary>
        public bool DeleteRowsByFKpay(int vintFK)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.DeleteByFKpay(vintFK);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// The Activities value goes to the DAL as the enum itself, and the company and type
        /// filtering happens there.
        /// </summary>
        public bool GetAutoEnrolHistoryByFKCompanyAndType(int vintFKCompany, Activities vintAutoEnrolType, ref tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();

            try
            {
                varRetVal = objDAL.SelectAutoEnrolHistoryByFKCompanyAndType(vintFKCompany, vintAutoEnrolType, ref rdtAutoEnrolHistory);
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Moves history from one employee key to another: loads the rows of vintFKOld, sets
        /// lngFKEmployee to vintFKNew on each and updates them one at a time. No transaction is
        /// passed, so each UpdateRow stands on its own.
        /// </summary>
        public bool TransferAutoEnrolHistoryByFKEmployee(int vintFKOld, int vintFKNew)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var dt = new tblAutoEnrolHistoryDataTable();

            try
            {
                varRetVal = objDAL.SelectByFKEmployee(vintFKOld, ref dt);

                if (varRetVal)
                {
                    foreach (tblAutoEnrolHistoryRow dr in dt.Rows)
                    {
                        dr.lngFKEmployee = vintFKNew;

                        // varRetVal is overwritten on each pass and the loop does not stop on
                        // false, so the result is that of the last update: with three rows where
                        // only the second fails, true is returned. With no rows, the select's
                        // result is returned.
                        varRetVal = objDAL.UpdateRow(dr);
                    }
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Loads the employee's history into the table the caller passes, sorts by dtmTypeDate
        /// newest first and hands the first row back through rdrAutoEnrolHistory. Among rows
        /// sharing the newest date, the stable sort keeps table order, so the earliest of them in
        /// the table is picked.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployee(int vintFK, tblAutoEnrolHistoryDataTable dtAutoEnrolHistory, ref tblAutoEnrolHistoryRow rdrAutoEnrolHistory)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var drAEHistory = (tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            try
            {
                varRetVal = objDAL.SelectByFKEmployee(vintFK, ref dtAutoEnrolHistory);

                if (varRetVal)
                {
                    // If the select succeeds but yields no rows, First throws
                    // InvalidOperationException, which the catch rethrows, and rdrAutoEnrolHistory
                    // stays as the caller passed it.
                    drAEHistory = (from a in dtAutoEnrolHistory
                                   orderby a.dtmTypeDate descending
                                   select a).First();

                    rdrAutoEnrolHistory = drAEHistory;
                }

                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    varRetVal = false;
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Finds the newest entry of one activity type: rows whose lngAutoEnrolType equals the
        /// enum's int value are sorted by dtmTypeDate descending and the first is returned. When
        /// nothing matches, including an empty table, it returns false without throwing and leaves
        /// rdrAutoEnrolHistory untouched.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(int vintFK, ref tblAutoEnrolHistoryRow rdrAutoEnrolHistory, Activities enmAutoEnrolHistoryType)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var dtAutoEnrolHistory = new tblAutoEnrolHistoryDataTable();
            var drAEHistory = (tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();
            var drDataTable = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            try
            {
                varRetVal = objDAL.SelectByFKEmployee(vintFK, ref dtAutoEnrolHistory);

                if (varRetVal)
                {
                    // The type filter runs once to test for a match and again before sorting. For
                    // example, OptIn rows on two dates with OptIn requested return the later one,
                    // while asking for OptOut returns false.
                    if (dtAutoEnrolHistory.Where(a => a.lngAutoEnrolType == (int)enmAutoEnrolHistoryType).Count() > 0)
                    {
                        drAEHistory = (from a in dtAutoEnrolHistory.Where(a => a.lngAutoEnrolType == (int)enmAutoEnrolHistoryType)
                                       orderby a.dtmTypeDate descending
                                       select a).First();

                        rdrAutoEnrolHistory = drAEHistory;
                    }
                    else
                    {
                        varRetVal = false;
                    }
                }

                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    varRetVal = false;
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Uses a fresh table of its own and finds the latest entry by sorting dates ascending and
        /// taking Last; when the select succeeds with no rows, Last throws and the exception is
        /// rethrown.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployee(int vintFK, ref tblAutoEnrolHistoryRow rdrAutoEnrolHistory)
        {
            var varRetVal = true;
            var objDAL = new clsDALAutoEnrolHistory();
            var dtAutoEnrolHistory = new tblAutoEnrolHistoryDataTable();
            var drAEHistory = (tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            try
            {
                varRetVal = objDAL.SelectByFKEmployee(vintFK, ref dtAutoEnrolHistory);

                if (varRetVal)
                {
                    // On equal dtmTypeDate values the stable sort keeps table order and Last takes
                    // the later row, whereas the descending-then-First overload takes the earlier.
                    // Rows A then B on the same date give B here and A there.
                    drAEHistory = (from a in dtAutoEnrolHistory
                                   orderby a.dtmTypeDate
                                   select a).Last();

                    rdrAutoEnrolHistory = drAEHistory;
                }

                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    varRetVal = false;
                }
            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }

        /// <summary>
        /// Maps the row's activity type to an enrolled flag: Staged, Postponement, Reenrolment,
        /// OptIn, ExclusionRequest and Rejoiner give true; Enrolment, CSAE, UAE, OptOut, Terminated
        /// and Left give false. With no default case, a type matching none of these twelve keeps
        /// the initial true.
        /// </summary>
        public bool IsEnrolledInAutoEnrolmentPensionScheme(tblAutoEnrolHistoryRow vdrAutoEnrolHistory)
        {
            bool varRetVal = true;

            switch (vdrAutoEnrolHistory.lngAutoEnrolType)
            {
                case (int)Activities.Enrolment:
                    varRetVal = false;
                    break;
                case (int)Activities.Staged:
                    varRetVal = true;
                    break;
                case (int)Activities.CSAE:
                    varRetVal = false;
                    break;
                case (int)Activities.UAE:
                    varRetVal = false;
                    break;
                case (int)Activities.Postponement:
                    varRetVal = true;
                    break;
                case (int)Activities.Reenrolment:
                    varRetVal = true;
                    break;
                case (int)Activities.OptIn:
                    varRetVal = true;
                    break;
                case (int)Activities.OptOut:
                    varRetVal = false;
                    break;
                case (int)Activities.ExclusionRequest:
                    varRetVal = true;
                    break;
                case (int)Activities.Rejoiner:
                    varRetVal = true;
                    break;
                case (int)Activities.Terminated:
                    varRetVal = false;
                    break;
                case (int)Activities.Left:
                    varRetVal = false;
                    break;
            }

            return varRetVal;
        }

        /// <summary>
        /// Same mapping for a raw type value, except that the default case gives false, so a value
        /// matching no case returns false here but true in the row overload.
        /// </summary>
        public bool IsEnrolledInAutoEnrolmentPensionScheme(int vlngAutoEnrolType)
        {
            bool varRetVal = true;

            switch (vlngAutoEnrolType)
            {
                case (int)Activities.Enrolment:
                    varRetVal = false;
                    break;
                case (int)Activities.Staged:
                    varRetVal = true;
                    break;
                case (int)Activities.CSAE:
                    varRetVal = false;
                    break;
                case (int)Activities.UAE:
                    varRetVal = false;
                    break;
                case (int)Activities.Postponement:
                    varRetVal = true;
                    break;
                case (int)Activities.Reenrolment:
                    varRetVal = true;
                    break;
                case (int)Activities.OptIn:
                    varRetVal = true;
                    break;
                case (int)Activities.OptOut:
                    varRetVal = false;
                    break;
                case (int)Activities.ExclusionRequest:
                    varRetVal = true;
                    break;
                case (int)Activities.Rejoiner:
                    varRetVal = true;
                    break;
                case (int)Activities.Terminated:
                    varRetVal = false;
                    break;
                case (int)Activities.Left:
                    varRetVal = false;
                    break;
                default:
                    varRetVal = false;
                    break;
            }

            return varRetVal;
        }

        /// <summary>
        /// Returns true when any of the employee's history rows is a Terminated entry whose
        /// dtmTypeDate falls in the period, both ends included. A failed select or an empty history
        /// gives false.
        /// </summary>
        public bool IsEmployeePensionCeasedThisPeriod(int lngPKEmployee, DateTime dtmPayReferencePeriodStart, DateTime dtmPayReferencePeriodEnd)
        {
            var varRetVal = false;
            var varBelongsToPeriod = false;
            var objDAL = new clsDALAutoEnrolHistory();
            var dtAutoEnrolHistory = new tblAutoEnrolHistoryDataTable();

            try
            {
                varRetVal = objDAL.SelectByFKEmployee(lngPKEmployee, ref dtAutoEnrolHistory);

                if (varRetVal)
                {
                    foreach (tblAutoEnrolHistoryRow dr in dtAutoEnrolHistory.Rows)
                    {
                        if (dr.lngAutoEnrolType == (int)Activities.Terminated)
                        {
                            // The comparison includes time of day. If the end is midnight on the
                            // last day, a termination stamped 15:00 that day falls outside, while
                            // one exactly at the start instant counts.
                            if (dr.dtmTypeDate >= dtmPayReferencePeriodStart && dr.dtmTypeDate <= dtmPayReferencePeriodEnd)
                            {
                                varBelongsToPeriod = true;
                            }
                        }
                    }
                }

                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    varBelongsToPeriod = false;
                }
            }

            catch (SqlException ex)
            {
                varBelongsToPeriod = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varBelongsToPeriod = false;
                throw ex;
            }

            // The answer is varBelongsToPeriod; varRetVal only records whether the select
            // succeeded.
            return varBelongsToPeriod;
        }
    }
}
