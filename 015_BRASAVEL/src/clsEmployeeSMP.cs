/*
 * Wraps the employee SMP data-access class so callers can read, delete, insert, update and save
 * tblEmployeeSMP rows, and adds one static helper that adjusts a pay-period end date. Each
 * instance method creates a new clsDALEmployeeSMP, forwards its arguments and returns the DAL's
 * boolean. InsertRow and UpdateRow first run clsEmployeeSMPValidate and skip the database call
 * when validation fails. Overloads taking a SqlConnection and SqlTransaction pass them by
 * reference so a write can share the caller's transaction. No state is kept between calls, and
 * caught exceptions are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using DORVAVO;
using GalneRen.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so each call stands alone and an instance can be created per operation.
    /// </summary>
    public class clsEmployeeSMP
    {

        /// <summary>
        /// Moves dtmPayDayEndQW back by exactly seven days when the Saturday that clsDate finds
        /// from the end date falls on or before dtmPayDayStartQW; otherwise the end date goes back
        /// to the caller unchanged through the ref parameter.
        /// </summary>
        public static void GetPayDayEndPRP(DateTime dtmPayDayStartQW, ref DateTime dtmPayDayEndQW)
        {
            //only amend if it's later than start date otherwise just return current end date
            try
            {
                //get the next required day, subtract one from the passed end date
                //or make it the same value if they match
                DateTime dtmNextSaturday;
                // The found Saturday is only compared against the start date and is never written
                // into dtmPayDayEndQW; only the seven-day step below changes the result.
                dtmNextSaturday = clsDate.GetDateOfSpecifiedDayBeforeDate(dtmPayDayEndQW, DayOfWeek.Saturday);

                //now see if subtracting 7 days would take us to it's current value
                //or less. If it would take it to the same or before, an additional
                //subtact 7 days is done to ensure we  back by a whole week
                if (dtmNextSaturday <= dtmPayDayStartQW)
                {
                    // Worked example: with an end date 5 days after the start and a found Saturday
                    // on or before the start, the end becomes 2 days before the start. The step is
                    // applied once, not repeated until some condition holds.
                    dtmPayDayEndQW = dtmPayDayEndQW.AddDays(-7);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // Both catch clauses rethrow, so a failure inside clsDate reaches the caller, and
                // the ref end date keeps the value it had before the call.
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Fills rdtEmployeeSMP with the row keyed by vintPK and returns the DAL SelectRow result
        /// as is; what an unknown key yields is decided by that method.
        /// </summary>
        public bool GetEmployeeSMPRow(int vintPK,
            ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            // Starts true but is always replaced by the DAL result or followed by a rethrow, so
            // this initial value is never returned on its own; the same holds in every method
            // below.
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                blnSuccess = objDALEmployeeSMP.SelectRow(vintPK, ref rdtEmployeeSMP);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads all rows that the DAL SelectRows returns into the caller's table.
        /// </summary>
        public bool GetEmployeeSMPRows(ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                blnSuccess = objDALEmployeeSMP.SelectRows(ref rdtEmployeeSMP);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the single row keyed by vintPK through the DAL and returns its success flag.
        /// </summary>
        public bool DeleteEmployeeSMPRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                blnSuccess = objDALEmployeeSMP.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Passes no key or filter, so the scope of this delete is decided entirely by the DAL
        /// DeleteRows.
        /// </summary>
        public bool DeleteEmployeeSMPRows()
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                blnSuccess = objDALEmployeeSMP.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validation runs first and may add messages to rlsBLLMessage; only when it passes is the
        /// row inserted and rintPKRowJustInserted set by the DAL. A false return therefore means
        /// failed validation (check the messages) or a DAL failure, while exceptions are rethrown
        /// rather than turned into false.
        /// </summary>
        public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnSuccess = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so nothing is written and rintPKRowJustInserted keeps the
                    // value the caller passed in.
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        
        /// <summary>
        /// Same validate-then-insert flow, but the caller's connection and transaction are handed
        /// to the DAL; nothing here commits or rolls back, so that stays with the caller.
        /// </summary>
        public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if(objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage)) {
                    blnSuccess = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, 
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        
        /// <summary>
        /// Validates the row and, only if it passes, asks the DAL to update it without any
        /// caller-supplied connection or transaction.
        /// </summary>
        public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnSuccess = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional counterpart of UpdateRow; a failed validation returns false before the
        /// connection or transaction is passed anywhere.
        /// </summary>
        public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnSuccess = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Chooses update when lngPKEmployeeSMP is positive and insert otherwise, so a key of 0 or
        /// -1 inserts. Unlike InsertRow and UpdateRow, this path calls the DAL directly without
        /// clsEmployeeSMPValidate, so rlsBLLMessage is not filled here.
        /// </summary>
        public bool SaveRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    blnSuccess = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    // rintPKRowJustInserted is set only on this insert branch; after an update it
                    // keeps whatever the caller passed in.
                    blnSuccess = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same key-based choice as the other SaveRow, again without validation, with both branches
        /// using the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    blnSuccess = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, 
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Returns the rows that the DAL SelectByFKEmployee links to employee key vintFK.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK,
            ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                blnSuccess = objDALEmployeeSMP.SelectByFKEmployee(vintFK, ref rdtEmployeeSMP);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Removes every row that the DAL matches to employee key vintFK and returns the DAL's
        /// flag.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                blnSuccess = objDALEmployeeSMP.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
    }
}
