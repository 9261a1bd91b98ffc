/*
 * Wraps a data-access object for end-of-year pay rows in a business-layer API where each method
 * returns a bool and lets exceptions reach the caller. Every method builds a new
 * QUAVOLIX.clsDALEndOfYearPayAEO for that one call, so the class keeps no state between calls.
 * Reads and deletes go straight to the DAL. InsertRow and UpdateRow first run
 * clsEndOfYearPayAEOValidate and reach the DAL only when it passes, while SaveRow picks insert or
 * update by key without the validator. Each write has a second overload that forwards the caller's
 * SqlConnection and SqlTransaction to the DAL.
 */
namespace OBROTOR
{
    /// <summary>
    /// Description :   Looks after all methods for PayAEO business layer of the application (for tblEndOfYearPayAEO of the database).
    /// Date        :   8 February 2019
    /// </summary>
    /// <returns>Nothing other than a class definition</returns>

    public class clsEndOfYearPayAEO
    {
        /// <summary>
        /// Fills rdtEndOfYearPayAEO through the DAL's SelectRow for key vintPK. The table is passed
        /// by reference, so the caller sees what the DAL loads. The bool is the DAL's own result.
        /// </summary>
        public bool GetEndOfYearPayAEORow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                blnRtn = DALObj.SelectRow(vintPK, ref rdtEndOfYearPayAEO);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // Both catch blocks rethrow the caught exception object. An SQL or other failure
                // therefore reaches the caller as an exception and not as a false return.
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Fills the caller's table from the DAL's SelectRows, which takes no key or filter here,
        /// so the DAL alone decides which rows come back.
        /// </summary>
        public bool GetEndOfYearPayAEORows(ref QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                blnRtn = DALObj.SelectRows(ref rdtEndOfYearPayAEO);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Deletes the row with key vintPK through the DAL and returns whatever DeleteRow reports.
        /// </summary>
        public bool DeleteEndOfYearPayAEORow(int vintPK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                blnRtn = DALObj.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Calls the DAL's DeleteRows with no key or filter argument, so the scope of the delete is
        /// decided wholly inside the DAL.
        /// </summary>
        public bool DeleteEndOfYearPayAEORows()
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                blnRtn = DALObj.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Validation gates the insert. ValidateEndOfYearPayAEO receives the row and the message
        /// list by reference, and only a true result lets the DAL insert run. On a false result the
        /// method returns false without a DAL call, and rintPKRowJustInserted is left as the caller
        /// passed it.
        /// </summary>
        public bool InsertRow(
            QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();
            // A new validator is created on each call, like the DAL object, so nothing carries
            // over from one call to the next.
            clsEndOfYearPayAEOValidate clsValidate = new clsEndOfYearPayAEOValidate();
            
            try
            {
                if (clsValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Uses the same validation gate as the other InsertRow, but the DAL insert runs on rcnn
        /// and rtrn. This method never opens, commits, rolls back or closes them, so the caller
        /// keeps ownership and decides what happens after a false return or an exception.
        /// </summary>
        public bool InsertRow(
            QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();
            clsEndOfYearPayAEOValidate clsValidate = new clsEndOfYearPayAEOValidate();

            try
            {
                if (clsValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Validates the row, then updates through the DAL with no connection argument. A failed
        /// validation returns false and makes no DAL call.
        /// </summary>
        public bool UpdateRow(
            QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();
            clsEndOfYearPayAEOValidate clsValidate = new clsEndOfYearPayAEOValidate();

            try
            {
                if (clsValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.UpdateRow(vdrEndOfYearPayAEO);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Transactional form of UpdateRow. rcnn and rtrn go to the DAL by reference, and commit or
        /// rollback stays the caller's job.
        /// </summary>
        public bool UpdateRow(
            QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();
            clsEndOfYearPayAEOValidate clsValidate = new clsEndOfYearPayAEOValidate();

            try
            {
                if (clsValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.UpdateRow(vdrEndOfYearPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Chooses the operation from lngPKEndOfYearPayAEO: a key of 42 goes to the DAL's
        /// UpdateRow, while 0 or -1 goes to its InsertRow. Unlike InsertRow and UpdateRow in this
        /// class, this path calls the DAL directly without clsEndOfYearPayAEOValidate.
        /// rlsBLLMessage is therefore not passed anywhere and comes back as the caller gave it.
        /// </summary>
        public bool SaveRow(
            QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                if (vdrEndOfYearPayAEO.lngPKEndOfYearPayAEO > 0)
                {
                    blnRtn = DALObj.UpdateRow(vdrEndOfYearPayAEO);
                }
                else
                {
                    // rintPKRowJustInserted is handed to the DAL insert only on this branch; on
                    // the update branch it keeps the caller's value.
                    blnRtn = DALObj.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Uses the same key test as the other SaveRow, so a positive key updates and anything else
        /// inserts, but both DAL calls run on the caller's rcnn and rtrn. No validator runs here
        /// either, and rlsBLLMessage is neither read nor written.
        /// </summary>
        public bool SaveRow(
            QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                if (vdrEndOfYearPayAEO.lngPKEndOfYearPayAEO > 0)
                {
                    blnRtn = DALObj.UpdateRow(vdrEndOfYearPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = DALObj.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }


        /// <summary>
        /// Fills the caller's table with the rows the DAL selects by the employee foreign key
        /// vintFK. It reuses the same table type as the single-row and all-row reads.
        /// </summary>
        public bool GetRowsByFKEmployeeAEO(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                blnRtn = DALObj.SelectByFKEmployeeAEO(vintFK,ref rdtEndOfYearPayAEO);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Keys the delete on the employee foreign key vintFK rather than on this table's primary
        /// key. The bool is the DAL's DeleteByFKEmployeeAEO result.
        /// </summary>
        public bool DeleteRowsByFKEmployeeAEO(int vintFK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALEndOfYearPayAEO DALObj = new QUAVOLIX.clsDALEndOfYearPayAEO();

            try
            {
                blnRtn = DALObj.DeleteByFKEmployeeAEO(vintFK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

    }
}
