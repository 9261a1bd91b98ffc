using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using Datasets = DORVAVO.Datasets;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALPeriodMonth for the monthly periods of a tax year. It
    /// follows the same pattern as clsRegistration: no instance state, one DAL object per call, and
    /// exceptions passed through.
    /// </summary>
    public class clsPeriodMonth
    {
        /// <summary>
        /// Returns specified PeriodMonth row inside of PeriodMonth typed Data table
        /// </summary>
        /// <param name="vintPK">lngPKPeriodMonth value of PeriodMonth row to to return</param>
        /// <param name="rdtPeriodMonth">PeriodMonth Data table to fill with returned row</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool GetPeriodMonthRow(int vintPK, ref Datasets.Standard.dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                // Fills the caller's table in place; the bool is the DAL's own success report.
                blnReturn = objPeriodMonth.SelectRow(vintPK, ref rdtPeriodMonth);
            }
            catch (SqlException e)
            {
                // The flag is discarded because the rethrow ends the method, so a failure reaches
                // the caller only as an exception.
                blnReturn = false;
                // "throw e" replaces the original stack trace with this frame, which hides where
                // in the DAL the failure began.
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Returns PeriodMonth table with all PeriodMonth rows typed in tblPeriodMonth
        /// </summary>
        /// <param name="rdtPeriodMonth">PeriodMonth Data table to fill with returned rows</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool GetPeriodMonthRows(ref Datasets.Standard.dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnReturn = objPeriodMonth.SelectRows(ref rdtPeriodMonth);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Delete row according to the specified primary key
        /// </summary>
        /// <param name="vintPK">PK of PeriodMonth row to delete</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool DeletePeriodMonthRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                blnReturn = objPeriodMonth.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Delete all rows and reseed PeriodMonth to 0
        /// </summary>
        /// <returns>True if succesful; False if fails</returns>
        public bool DeletePeriodMonthRows()
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                // Clears every period of every tax year, not just one; use DeleteRowsByFKLUTaxYear
                // to remove a single year.
                blnReturn = objPeriodMonth.DeleteRows();
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Insert a PeriodMonth row according to the passed in PeriodMonth Data row
        /// </summary>
        /// <param name="vdrPeriodMonth">PeriodMonth Data row of values to insert</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool InsertRow(Datasets.Standard.dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objPeriodMonthValidate = new clsPeriodMonthValidate();

            try
            {
                //Validate Row
                if (objPeriodMonthValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    blnReturn = objPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }



        /// <summary>
        /// Transactional insert: the caller owns the open connection and transaction and is
        /// responsible for commit or rollback.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objPeriodMonthValidate = new clsPeriodMonthValidate();

            try
            {
                //Validate Row
                if (objPeriodMonthValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    blnReturn = objPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Update a PeriodMonth row according to the passed in PeriodMonth Data row
        /// </summary>
        /// <param name="vdrPeriodMonth">PeriodMonth Data row of values to insert</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool UpdateRow(Datasets.Standard.dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objPeriodMonthValidate = new clsPeriodMonthValidate();

            try
            {
                // Validation failure returns false without touching the database, so the stored
                // row stays as it was.
                if (objPeriodMonthValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    blnReturn = objPeriodMonth.UpdateRow(vdrPeriodMonth);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional update; a false result leaves the caller's transaction open and
        /// uncommitted.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();
            clsPeriodMonthValidate objPeriodMonthValidate = new clsPeriodMonthValidate();

            try
            {
                if (objPeriodMonthValidate.ValidatePeriodMonth(vdrPeriodMonth, ref rlsBLLMessage))
                {
                    blnReturn = objPeriodMonth.UpdateRow(vdrPeriodMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Save the passed in row to the database
        /// </summary>
        /// <param name="vdrPeriodMonth">PeriodMonth Data row to save</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool SaveRow(Datasets.Standard.dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage )
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                // Any positive key updates the existing row and any other value inserts a new one,
                // so a new row must carry a key of zero or less. This path skips
                // ValidatePeriodMonth.
                if (vdrPeriodMonth.lngPKPeriodMonth > 0)
                {
                    blnReturn = objPeriodMonth.UpdateRow(vdrPeriodMonth);
                }
                else
                {
                    blnReturn = objPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional save with the same key rule; it does no validation, so callers that need
        /// checks should use InsertRow or UpdateRow instead.
        /// </summary>
        public bool SaveRow(Datasets.Standard.dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                if (vdrPeriodMonth.lngPKPeriodMonth > 0)
                {
                    blnReturn = objPeriodMonth.UpdateRow(vdrPeriodMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objPeriodMonth.InsertRow(vdrPeriodMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Returns PeriodMonth rows of the specified tax year inside of PeriodMonth typed Data table
        /// </summary>
        /// <param name="vintFK">lngFKLUTaxYear value of PeriodMonth rows to to return</param>
        /// <param name="rdtPeriodMonth">PeriodMonth Data table to fill with returned rows</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref Datasets.Standard.dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                // Returns only the periods whose lngFKLUTaxYear equals vintFK; a year with no
                // periods leaves the table empty.
                blnReturn = objPeriodMonth.SelectByFKLUTaxYear(vintFK, ref rdtPeriodMonth);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Delete rows according to the specified foreign key
        /// </summary>
        /// <param name="vintFK">FK of PeriodMonth row to delete</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnReturn = true;
            clsDALPeriodMonth objPeriodMonth = new clsDALPeriodMonth();

            try
            {
                // Removes every period that belongs to the given tax year in one call, outside any
                // transaction, so it cannot be rolled back together with other writes.
                blnReturn = objPeriodMonth.DeleteByFKLUTaxYear(vintFK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }


    }
}
