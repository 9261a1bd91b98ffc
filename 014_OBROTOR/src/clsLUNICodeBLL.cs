/*
 * Business-layer wrapper over QUAVOLIX.clsDALLUNICode for LUNICode rows; each method builds its
 * own DAL object, and the class keeps no state. Reads and deletes pass straight to the DAL, while
 * InsertRow and UpdateRow call clsLUNICodeValidate first and reach the DAL only when it returns
 * true. SaveRow routes through this class's own InsertRow and UpdateRow instead of the DAL.
 * GetPKFromNICodeName looks a row up by its code text and copies the first result's key to the
 * caller. Exceptions are caught and rethrown, so a false result comes only from a failed
 * validation or a false DAL result.
 */
using System.Collections.Generic;

namespace OBROTOR
{
    /// <summary>
    /// Description :   Looks after all methods for LUNICode business layer of the application (for tblLUNICode of the database).
    /// Date        :   2 March 2016
    /// </summary>
    /// <returns>Nothing other than a class definition</returns>

    public class clsLUNICode
    {
        /// <summary>
        /// Loads the row keyed by vintPK into rdtLUNICode through the DAL and returns SelectRow's
        /// result.
        /// </summary>
        public bool GetLUNICodeRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();

            try
            {
                blnRtn = DALObj.SelectRow(vintPK, ref rdtLUNICode);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // Rethrowing the caught object means the caller receives the original SqlException
                // or other exception; blnRtn is not returned on this path.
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
        /// SelectRows gets only the table, so the set of rows is whatever the DAL chooses to
        /// return.
        /// </summary>
        public bool GetLUNICodeRows(ref QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();

            try
            {
                blnRtn = DALObj.SelectRows(ref rdtLUNICode);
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
        /// Single-row delete by vintPK; the result is DeleteRow's.
        /// </summary>
        public bool DeleteLUNICodeRow(int vintPK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();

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
        /// DeleteRows takes no argument, so its scope is set inside the DAL.
        /// </summary>
        public bool DeleteLUNICodeRows()
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();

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
        /// Validates first: ValidateLUNICode gets the row and the message list by reference. A
        /// false result returns false with no DAL call and leaves rintPKRowJustInserted untouched.
        /// The non-transactional SaveRow uses this method for its insert path, so changing the gate
        /// here also changes SaveRow.
        /// </summary>
        public bool InsertRow(
            QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();
            clsLUNICodeValidate clsValidate = new clsLUNICodeValidate();
            
            try
            {
                if (clsValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.InsertRow(vdrLUNICode, ref rintPKRowJustInserted);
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
        /// The transactional insert keeps the same gate and forwards rcnn and rtrn by reference to
        /// the DAL. It never commits, rolls back or closes them, leaving that to the caller,
        /// including after a rejected row.
        /// </summary>
        public bool InsertRow(
            QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();
            clsLUNICodeValidate clsValidate = new clsLUNICodeValidate();

            try
            {
                if (clsValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.InsertRow(vdrLUNICode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Update guarded by ValidateLUNICode; the non-transactional SaveRow calls this for any
        /// positive key.
        /// </summary>
        public bool UpdateRow(
            QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();
            clsLUNICodeValidate clsValidate = new clsLUNICodeValidate();

            try
            {
                if (clsValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.UpdateRow(vdrLUNICode);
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
        /// Transactional update with the same gate, used by the transactional SaveRow; the caller
        /// still owns rcnn and rtrn.
        /// </summary>
        public bool UpdateRow(
            QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();
            clsLUNICodeValidate clsValidate = new clsLUNICodeValidate();

            try
            {
                if (clsValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.UpdateRow(vdrLUNICode, ref rcnn, ref rtrn);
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
        /// A key greater than zero means update, and zero or a negative key means insert. Both
        /// paths go through UpdateRow or InsertRow, which validate first and add any messages to
        /// rlsBLLMessage.
        /// </summary>
        public bool SaveRow(
            QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                if (vdrLUNICode.lngPKLUNICode > 0)
                {
                    // A row with lngPKLUNICode 15 reaches this branch. rintPKRowJustInserted stays
                    // unchanged, because only InsertRow receives it.
                    blnRtn = UpdateRow(vdrLUNICode, ref rlsBLLMessage);
                }
                else
                {
                    // A key of 0 lands here. rintPKRowJustInserted is passed on to InsertRow, and
                    // from there to the DAL insert when validation passes.
                    blnRtn = InsertRow(vdrLUNICode, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // Exceptions from UpdateRow or InsertRow were already rethrown there and are
                // rethrown again here unchanged.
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
        /// Uses the same routing as the other SaveRow overload, on the caller's connection and
        /// transaction. It also validates through UpdateRow or InsertRow.
        /// </summary>
        public bool SaveRow(
            QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            try
            {
                if (vdrLUNICode.lngPKLUNICode > 0)
                {
                    blnRtn = UpdateRow(vdrLUNICode, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = InsertRow(vdrLUNICode, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Looks up a key by its code text: the DAL fills rdtLUNICode from vstrNICode, and on a
        /// true result the first row's key is copied into rlngPKLUNICode. On a false result
        /// rlngPKLUNICode keeps the value the caller passed in, so the bool must be checked before
        /// the key is used.
        /// </summary>
        public bool GetPKFromNICodeName(ref QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeDataTable rdtLUNICode, string vstrNICode,ref int rlngPKLUNICode)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALLUNICode DALObj = new QUAVOLIX.clsDALLUNICode();
            try
            {
                blnRtn = DALObj.SelectPKFromNICode(ref rdtLUNICode, vstrNICode);
                // Reading Rows[0] depends on the DAL returning true only when at least one row was
                // loaded. If several rows match, only the first row's key is used.
                if (blnRtn)
                {
                    QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow dr = (QUAVOLIX.Datasets.Standard.dstLUNICode.tblLUNICodeRow)rdtLUNICode.Rows[0];
                    // The table is also passed by reference, so besides the key the caller gets
                    // back the rows the DAL loaded.
                    rlngPKLUNICode = dr.lngPKLUNICode;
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
    }
}
