/*
 * Business-layer wrapper over QUAVOLIX.clsDALPeriodWeek. Each method creates a fresh data-access
 * object, forwards its arguments and returns the data layer's boolean, so no state is kept between
 * calls. Reads fill a caller-supplied period-week table passed by ref. InsertRow and UpdateRow
 * first run clsPeriodWeekValidate, which can block the write and leave its reasons in the caller's
 * message list. Overloads that take a connection and transaction let several writes share one
 * transaction, which the caller opens, commits or rolls back. Exceptions are caught only to be
 * rethrown, so callers see SQL and other failures directly.
 */
using System.Collections.Generic;

namespace OBROTOR
{

    public class clsPeriodWeek
    {

        /// <summary>
        /// Fills rdtPeriodWeek with the period weeks whose tax-year foreign key equals
        /// lngFKLUTaxYear. It uses the same data-layer call as GetRowsByFKLUTaxYear, with the
        /// arguments in the other order.
        /// </summary>
        public bool GetPeriodWeeksForTaxYear(
        ref QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek,
        int lngFKLUTaxYear)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                success = clsDALPeriodWeek.SelectByFKLUTaxYear(lngFKLUTaxYear, ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Loads the row whose primary key is vintPK into the caller's table, which is passed by
        /// ref so the filled table comes back to the caller.
        /// </summary>
        public bool GetPeriodWeekRow(
        int vintPK,
        ref QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                success = clsDALPeriodWeek.SelectRow(vintPK, ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }
        /// <summary>
        /// Fills the caller's table through the data layer's SelectRows, which takes no key or
        /// filter, so the set of rows returned is decided entirely there.
        /// </summary>
        public bool GetPeriodWeekRows(
        ref QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                success = clsDALPeriodWeek.SelectRows(ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Deletes by primary key with no validation step, and it has no overload that takes a
        /// transaction, so it cannot join a caller's transaction through this class.
        /// </summary>
        public bool DeletePeriodWeekRow(int vintPK)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                success = clsDALPeriodWeek.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Calls the data layer's DeleteRows, which takes no key or filter, so the scope of the
        /// delete is set entirely there. Nothing in this method guards or confirms the call.
        /// </summary>
        public bool DeletePeriodWeekRows()
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                success = clsDALPeriodWeek.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Runs validation before touching the database. Only if ValidatePeriodWeek returns true is
        /// the row inserted, and rintPKRowJustInserted then receives the new key from the data
        /// layer. When validation fails, the method returns false, makes no database call and
        /// leaves the reasons in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(
        QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            clsPeriodWeekValidate clsPeriodWeekValidate = new clsPeriodWeekValidate();
            try
            {
                // The validator appends to the caller's shared list, so the messages from one call
                // are added to any the caller already holds rather than replacing them.
                if (clsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek, ref rlsBLLMessage))
                {
                    success = clsDALPeriodWeek.InsertRow(vdrPeriodWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    success = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }
        /// <summary>
        /// Same as the other InsertRow, but the insert runs on the caller's connection and
        /// transaction, so it is committed or rolled back together with the caller's other work.
        /// This method never commits, rolls back or closes them.
        /// </summary>
        public bool InsertRow(
        QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage,
        ref System.Data.SqlClient.SqlConnection rcnn,
        ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            clsPeriodWeekValidate clsPeriodWeekValidate = new clsPeriodWeekValidate();
            try
            {
                if (clsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek, ref rlsBLLMessage))
                {
                    success = clsDALPeriodWeek.InsertRow(vdrPeriodWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Validates the row and then updates the existing record that the row identifies. A false
        /// result from validation skips the database call and returns false.
        /// </summary>
        public bool UpdateRow(
        QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
        ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            clsPeriodWeekValidate clsPeriodWeekValidate = new clsPeriodWeekValidate();
            try
            {
                if (clsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek, ref rlsBLLMessage))
                {
                    success = clsDALPeriodWeek.UpdateRow(vdrPeriodWeek);
                }
                else
                {
                    success = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }
        /// <summary>
        /// Transactional form of UpdateRow. The update uses rcnn and rtrn as supplied, and ending
        /// the transaction is left to the caller.
        /// </summary>
        public bool UpdateRow(
        QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
        ref List<clsBLLMessage> rlsBLLMessage,
        ref System.Data.SqlClient.SqlConnection rcnn,
        ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            clsPeriodWeekValidate clsPeriodWeekValidate = new clsPeriodWeekValidate();
            try
            {
                if (clsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek, ref rlsBLLMessage))
                {
                    success = clsDALPeriodWeek.UpdateRow(vdrPeriodWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Chooses update or insert from lngPKPeriodWeek. For example, a key of 12 updates row 12,
        /// while a key of 0 or below inserts and sets rintPKRowJustInserted to the new key. Unlike
        /// InsertRow and UpdateRow, it goes straight to the data layer without ValidatePeriodWeek,
        /// so callers that need validation must run it first.
        /// </summary>
        public bool SaveRow(
        QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                // An unsaved row must carry a key of 0 or below to reach the insert branch. A row
                // that keeps a stale positive key is sent to UpdateRow instead.
                if (vdrPeriodWeek.lngPKPeriodWeek > 0)
                {
                    success = clsDALPeriodWeek.UpdateRow(vdrPeriodWeek);
                }
                else
                {
                    success = clsDALPeriodWeek.InsertRow(vdrPeriodWeek, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }
        /// <summary>
        /// Transactional form of SaveRow, with the same key test. Both branches pass rcnn and rtrn
        /// by ref, so the write joins the caller's open transaction.
        /// </summary>
        public bool SaveRow(
        QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage,
        ref System.Data.SqlClient.SqlConnection rcnn,
        ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                if (vdrPeriodWeek.lngPKPeriodWeek > 0)
                {
                    success = clsDALPeriodWeek.UpdateRow(vdrPeriodWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    success = clsDALPeriodWeek.InsertRow(vdrPeriodWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Runs the same data-layer query as GetPeriodWeeksForTaxYear, taking the tax-year key
        /// first and the table second.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(
        int vintFK,
        ref QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                success = clsDALPeriodWeek.SelectByFKLUTaxYear(
                vintFK,
                ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }
        /// <summary>
        /// Removes the period weeks linked to tax year vintFK. It takes no connection or
        /// transaction, so it cannot be grouped with other writes through this class.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(
        int vintFK)
        {
            bool success = true;
            QUAVOLIX.clsDALPeriodWeek clsDALPeriodWeek = new QUAVOLIX.clsDALPeriodWeek();
            try
            {
                success = clsDALPeriodWeek.DeleteByFKLUTaxYear(
                vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

    }
}
