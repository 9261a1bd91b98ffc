/*
 * Wraps clsDALPaySick for pay sick rows: each method builds a new clsDALPaySick, forwards its
 * arguments and returns the data layer's Boolean as its own result. InsertRow and UpdateRow first
 * pass the row to clsPaySickValidate and reach the data layer only when it approves, while SaveRow
 * picks insert or update from the row's key without that check. Overloads taking a SqlConnection
 * and SqlTransaction hand both to the data layer so the write joins the caller's open transaction.
 * Nothing is kept between calls, and exceptions are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    #region Class clsPaySick
    /// <summary>
    /// Has no fields, so methods can be called in any order on any instance; every call works
    /// through its own clsDALPaySick.
    /// </summary>
    public class clsPaySick
    {
        #region  Select Rows

        /// <summary>
        /// Looks up one row by primary key vintPK and lets the data layer fill rdtPaySick, passed
        /// by ref so the caller reads results from its own table; the return value is whatever
        /// clsDALPaySick.SelectRow reports.
        /// </summary>
        public Boolean GetPaySickRow(int vintPK, ref dstPaySick.tblPaySickDataTable rdtPaySick)
        {
            Boolean blnRecordFound = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRecordFound = objDALPaySick.SelectRow(vintPK, ref rdtPaySick);
            }
            catch (SqlException sqlExcp)
            {
                // The flag is cleared before rethrowing, but the throw leaves the method, so a
                // caller sees the exception rather than a false return.
                blnRecordFound = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnRecordFound = false;
                throw excp;
            }

            return blnRecordFound;
        }

        /// <summary>
        /// Fetches rows with no key or filter argument into rdtPaySick; which rows come back is
        /// decided inside clsDALPaySick.SelectRows.
        /// </summary>
        public Boolean GetPaySickRows(ref dstPaySick.tblPaySickDataTable rdtPaySick)
        {
            Boolean blnRecordsFound = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRecordsFound = objDALPaySick.SelectRows(ref rdtPaySick);
            }
            catch (SqlException sqlExcp)
            {
                blnRecordsFound = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnRecordsFound = false;
                throw excp;
            }

            return blnRecordsFound;
        }

        #endregion

        #region  Delete Rows

        /// <summary>
        /// Deletes by primary key through a fresh data-layer object and returns its success flag;
        /// no validation runs before the delete.
        /// </summary>
        public Boolean DeletePaySickRow(int vintPK)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objClsDALPaySick = new clsDALPaySick();

            try
            {
                blnSuccess = objClsDALPaySick.DeleteRow(vintPK);
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Takes no key, so which rows are removed is left entirely to clsDALPaySick.DeleteRows;
        /// nothing in this method limits its scope.
        /// </summary>
        public Boolean DeletePaySickRows()
        {
            Boolean blnSuccess = true;
            clsDALPaySick objClsDALPaySick = new clsDALPaySick();

            try
            {
                blnSuccess = objClsDALPaySick.DeleteRows();
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        #endregion

        #region  Insert, Update

        /// <summary>
        /// Validates the row, then inserts it without a caller-supplied connection; the new key
        /// comes back through rintPKRowJustInserted, and rlsBLLMessage goes to the validator by ref
        /// so any messages it adds reach the caller.
        /// </summary>
        public Boolean InsertRow(dstPaySick.tblPaySickRow vdrPaySick, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objdtoValidate = new clsPaySickValidate();

            try
            {
                // Validation must come first: when ValidatePaySick returns false the insert is
                // never attempted, rintPKRowJustInserted keeps the caller's value, and false is
                // returned.
                if (objdtoValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same validate-then-insert flow, but the caller's connection and transaction go by ref to
        /// the data layer so the insert takes part in that transaction; this method neither commits
        /// nor rolls back rtrn, leaving that to the caller.
        /// </summary>
        public Boolean InsertRow(dstPaySick.tblPaySickRow vdrPaySick, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objdtoValidate = new clsPaySickValidate();

            try
            {
                if (objdtoValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates and then updates the row without a caller transaction; a rejected row returns
        /// false with no write made here.
        /// </summary>
        public Boolean UpdateRow(dstPaySick.tblPaySickRow vdrPaySick, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objdtoValidate = new clsPaySickValidate();

            try
            {
                if (objdtoValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaySick.UpdateRow(vdrPaySick);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional update: with rcnn and rtrn forwarded, the change becomes permanent only
        /// when the caller commits rtrn.
        /// </summary>
        public Boolean UpdateRow(dstPaySick.tblPaySickRow vdrPaySick, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objdtoValidate = new clsPaySickValidate();

            try
            {
                if (objdtoValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaySick.UpdateRow(vdrPaySick, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Chooses between update and insert from the row's own key, and unlike InsertRow and
        /// UpdateRow it calls the data layer directly without running clsPaySickValidate.
        /// </summary>
        public Boolean SaveRow(dstPaySick.tblPaySickRow vdrPaySick, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                // A key above zero means an existing row, so it is updated and
                // rintPKRowJustInserted is not touched; 0 or below counts as new. For example
                // lngPKPaySick 15 updates row 15, while 0 inserts and receives the key the data
                // layer reports.
                if (vdrPaySick.lngPKPaySick > 0)
                {
                    blnSuccess = objDALPaySick.UpdateRow(vdrPaySick);
                }
                else
                {
                    blnSuccess = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test picks update or insert, both run on
        /// rcnn and rtrn, and again no validation runs first.
        /// </summary>
        public Boolean SaveRow(dstPaySick.tblPaySickRow vdrPaySick, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                if (vdrPaySick.lngPKPaySick > 0)
                {
                    blnSuccess = objDALPaySick.UpdateRow(vdrPaySick, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }
        #endregion

        #region  Select Rows By FK

        /// <summary>
        /// Fills rdtPaySick with the rows the data layer links to the Pay key vintFK through
        /// SelectByFKPay; the Boolean is the data layer's found flag.
        /// </summary>
        public Boolean GetRowsByFKPay(Int32 vintFK, ref dstPaySick.tblPaySickDataTable rdtPaySick)
        {
            Boolean blnRecordFound = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRecordFound = objDALPaySick.SelectByFKPay(vintFK, ref rdtPaySick);
            }
            catch (SqlException sqlExcp)
            {
                blnRecordFound = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnRecordFound = false;
                throw excp;
            }

            return blnRecordFound;
        }

        #endregion

        #region  Delete Rows By FK

        /// <summary>
        /// Removes the rows DeleteByFKPay matches to the Pay key vintFK and reports its success
        /// flag; there is no transactional overload, so this delete cannot join a caller's
        /// transaction through this class.
        /// </summary>
        public Boolean DeleteRowsByFKPay(Int32 vintFK)
        {
            Boolean blnSuccess = true;
            clsDALPaySick objClsDALPaySick = new clsDALPaySick();

            try
            {
                blnSuccess = objClsDALPaySick.DeleteByFKPay(vintFK);
            }
            catch (SqlException sqlExcp)
            {
                blnSuccess = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnSuccess = false;
                throw excp;
            }

            return blnSuccess;
        }

        #endregion

    }
    #endregion
}
