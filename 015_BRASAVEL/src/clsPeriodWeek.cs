/*
 * Business-layer wrapper for period-week rows. Each public method creates a fresh
 * clsDALPeriodWeek, forwards its arguments to one data-layer call and returns that call's Boolean,
 * so no state is kept between calls. Insert and update first run
 * clsPeriodWeekValidate.ValidatePeriodWeek and reach the data layer only when it passes; SaveRow
 * picks insert or update from the row's key without that check. Overloads taking a SqlConnection
 * and SqlTransaction let a caller enlist the write in its own transaction, which the caller opens,
 * commits or rolls back. Both catch branches rethrow, so a caller gets either a Boolean result or
 * the exception.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields; every method builds its own data-layer and validator objects, so one call
    /// cannot affect another through this instance.
    /// </summary>
    public class clsPeriodWeek
    {
        #region Select Methods

        /// <summary>
        /// Fills the caller's table with the period weeks for one tax-year key by passing it by
        /// reference to SelectByFKLUTaxYear. It issues the same data-layer call as
        /// GetRowsByFKLUTaxYear below, which takes the key first and the table second.
        /// </summary>
        public Boolean GetPeriodWeeksForTaxYear(ref dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek, Int32 lngFKLUTaxYear)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();

            try
            {
                blnFunctionOK = objDALPeriodWeek.SelectByFKLUTaxYear(lngFKLUTaxYear, ref rdtPeriodWeek);
            }
            catch (SqlException SQLex)
            {
                // Both catch branches rethrow, so a failed query reaches the caller as an
                // exception rather than as a false return value.
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }


        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table through SelectRow; ref lets
        /// the data layer fill or even replace the caller's table.
        /// </summary>
        public Boolean GetPeriodWeekRow(Int32 vintPK, ref dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();

            try
            {
                blnFunctionOK = objDALPeriodWeek.SelectRow(vintPK, ref rdtPeriodWeek);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }




        /// <summary>
        /// Loads every period-week row, with no filter, into the caller's table through SelectRows.
        /// </summary>
        public Boolean GetPeriodWeekRows(ref dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();

            try
            {
                blnFunctionOK = objDALPeriodWeek.SelectRows(ref rdtPeriodWeek);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }
        #endregion

        #region Delete Methods

        /// <summary>
        /// Deletes the row with key vintPK. The result is whatever Boolean DeleteRow reports, and
        /// no validation or existence check runs first.
        /// </summary>
        public Boolean DeletePeriodWeekRow(Int32 vintPK)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();

            try
            {
                blnFunctionOK = objDALPeriodWeek.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter, so its scope is decided entirely by the data
        /// layer. It takes no connection or transaction and cannot be grouped with other writes.
        /// </summary>
        public Boolean DeletePeriodWeekRows()
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();

            try
            {
                blnFunctionOK = objDALPeriodWeek.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }
        #endregion

        #region Insert - Update - Save Methods

        /// <summary>
        /// Validates the row, then inserts it without a caller transaction. rintPKRowJustInserted
        /// is handed to the insert and keeps the caller's value when validation fails and no insert
        /// runs.
        /// </summary>
        public Boolean InsertRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();
            clsPeriodWeekValidate objValPeriodWeek = new clsPeriodWeekValidate();
            dstPeriodWeek.tblPeriodWeekRow drPeriodWeek;

            try
            {
                drPeriodWeek = vdrPeriodWeek;
                // On a failed validation the method returns false without a database call; any
                // messages the validator added to rlsBLLMessage stay there for the caller to show.
                if (objValPeriodWeek.ValidatePeriodWeek(drPeriodWeek, ref rlsBLLMessage) == true)
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.InsertRow(drPeriodWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    blnFunctionOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Same validate-then-insert path, but the insert runs on the caller's connection and
        /// transaction. This method neither commits nor rolls back, so after a false result or an
        /// exception the outcome is the caller's to decide.
        /// </summary>
        public Boolean InsertRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();
            clsPeriodWeekValidate objValPeriodWeek = new clsPeriodWeekValidate();
            dstPeriodWeek.tblPeriodWeekRow drPeriodWeek;

            try
            {
                drPeriodWeek = vdrPeriodWeek;
                if (objValPeriodWeek.ValidatePeriodWeek(drPeriodWeek, ref rlsBLLMessage) == true)
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.InsertRow(drPeriodWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }


        /// <summary>
        /// Validates the row, then updates it through the data layer without a caller transaction;
        /// a failed validation returns false with no database call.
        /// </summary>
        public Boolean UpdateRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();
            clsPeriodWeekValidate objValPeriodWeek = new clsPeriodWeekValidate();
            dstPeriodWeek.tblPeriodWeekRow drPeriodWeek;

            try
            {
                drPeriodWeek = vdrPeriodWeek;
                if (objValPeriodWeek.ValidatePeriodWeek(drPeriodWeek, ref rlsBLLMessage) == true)
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.UpdateRow(drPeriodWeek);
                }
                else
                {
                    blnFunctionOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Transactional form of UpdateRow: rcnn and rtrn are passed straight through to the data
        /// layer, and opening, committing and rolling back stay with the caller.
        /// </summary>
        public Boolean UpdateRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();
            clsPeriodWeekValidate objValPeriodWeek = new clsPeriodWeekValidate();
            dstPeriodWeek.tblPeriodWeekRow drPeriodWeek;

            try
            {
                drPeriodWeek = vdrPeriodWeek;
                if (objValPeriodWeek.ValidatePeriodWeek(drPeriodWeek, ref rlsBLLMessage) == true)
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.UpdateRow(drPeriodWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }


        /// <summary>
        /// Chooses the write from the row's key and, unlike InsertRow and UpdateRow, never calls
        /// clsPeriodWeekValidate, so a row saved here reaches the data layer unchecked.
        /// </summary>
        public Boolean SaveRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();
            dstPeriodWeek.tblPeriodWeekRow drPeriodWeek;


            try
            {
                // A positive key means an existing row. For example, lngPKPeriodWeek = 17 updates
                // row 17, while 0 or any negative value inserts a new row and hands
                // rintPKRowJustInserted to the insert.
                if (vdrPeriodWeek.lngPKPeriodWeek > 0)
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.UpdateRow(drPeriodWeek);
                }
                else
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.InsertRow(drPeriodWeek, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Same key-based choice as SaveRow above, but both the update and the insert run on the
        /// caller's rcnn and rtrn, so several saves can share one transaction.
        /// </summary>
        public Boolean SaveRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();
            dstPeriodWeek.tblPeriodWeekRow drPeriodWeek;


            try
            {
                // On the update branch rintPKRowJustInserted is not passed on, so it keeps the
                // value the caller supplied.
                if (vdrPeriodWeek.lngPKPeriodWeek > 0)
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.UpdateRow(drPeriodWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    drPeriodWeek = vdrPeriodWeek;
                    blnFunctionOK = objDALPeriodWeek.InsertRow(drPeriodWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Same query as GetPeriodWeeksForTaxYear with the parameters in the other order: key
        /// vintFK first, table second.
        /// </summary>
        public Boolean GetRowsByFKLUTaxYear(Int32 vintFK, ref dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();

            try
            {
                blnFunctionOK = objDALPeriodWeek.SelectByFKLUTaxYear(vintFK, ref rdtPeriodWeek);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }


        /// <summary>
        /// Removes every period week linked to tax-year key vintFK in a single data-layer call.
        /// There is no overload taking a connection, so it cannot join a caller's transaction.
        /// </summary>
        public Boolean DeleteRowsByFKLUTaxYear(Int32 vintFK)
        {
            Boolean blnFunctionOK = true;
            clsDALPeriodWeek objDALPeriodWeek = new clsDALPeriodWeek();

            try
            {
                blnFunctionOK = objDALPeriodWeek.DeleteByFKLUTaxYear(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }

        #endregion  
    }
    
}
