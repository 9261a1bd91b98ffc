/*
 * Business-layer wrapper around clsDALSubmission, in the same pattern as the role class. Each
 * method creates its own DAL object, forwards the call, returns the DAL's bool and lets exceptions
 * reach the caller. InsertRow and UpdateRow call clsSubmissionValidate.ValidateSubmission first,
 * which receives rlsBLLMessage, and return false without touching the database when it fails.
 * SaveRow picks update or insert from lngPKSubmission and skips validation. The overloads taking a
 * SqlConnection and SqlTransaction let a caller group the write with other work and decide on
 * commit or rollback. Two further methods read and delete all submissions for one company key.
 */
namespace BRASAVEL
{
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO;
    using DORVAVO.Datasets.Standard;
    public class clsSubmission
    {
        /// <summary>
        /// Fills rdtSubmission with the submission whose key is vintPK; the result is SelectRow's
        /// own.
        /// </summary>
        public bool GetSubmissionRow(int vintPK, ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                blnReturn = clsDAL.SelectRow(vintPK, ref rdtSubmission);
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Loads every submission row into rdtSubmission, whatever company it belongs to.
        /// </summary>
        public bool GetSubmissionRows(ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                blnReturn = clsDAL.SelectRows(ref rdtSubmission);
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Deletes the single submission whose key is vintPK.
        /// </summary>
        public bool DeleteSubmissionRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                blnReturn = clsDAL.DeleteRow(vintPK);
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Deletes all submission rows at once; GetRowsByFKCompany and DeleteRowsByFKCompany below
        /// limit the scope to one company.
        /// </summary>
        public bool DeleteSubmissionRows()
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                blnReturn = clsDAL.DeleteRows();
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Only a row that passes ValidateSubmission reaches the DAL; rintPKRowJustInserted is set
        /// by the DAL on a successful insert.
        /// </summary>
        public bool InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();
            clsSubmissionValidate clsValidate = new clsSubmissionValidate();

            try
            {
                // A failed validation leaves its messages in rlsBLLMessage and returns false with
                // no database call.
                if (clsValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.InsertRow(vdrSubmission, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }           

            return blnReturn;
        }
        /// <summary>
        /// Insert on the caller's rcnn and rtrn; this method does not commit, so the new row stays
        /// uncommitted until the caller commits rtrn.
        /// </summary>
        public bool InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();
            clsSubmissionValidate clsValidate = new clsSubmissionValidate();

            try
            {
                if (clsValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.InsertRow(vdrSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validates, then updates the stored record matching the row's key.
        /// </summary>
        public bool UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();
            clsSubmissionValidate clsValidate = new clsSubmissionValidate();

            try
            {
                if (clsValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.UpdateRow(vdrSubmission);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }           

            return blnReturn;
        }
        /// <summary>
        /// Transactional form of UpdateRow; validation still runs before anything is sent on rcnn.
        /// </summary>
        public bool UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();
            clsSubmissionValidate clsValidate = new clsSubmissionValidate();

            try
            {
                if (clsValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.UpdateRow(vdrSubmission, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Writes without validation and without using rlsBLLMessage, so it can store rows the
        /// InsertRow and UpdateRow paths would refuse.
        /// </summary>
        public bool SaveRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                // A key above 0 updates that record, so 8 updates submission 8, while 0 or a
                // negative key inserts a new row and passes its key back in rintPKRowJustInserted.
                if (vdrSubmission.lngPKSubmission > 0)
                {
                    blnReturn = clsDAL.UpdateRow(vdrSubmission);
                }
                else
                {
                    blnReturn = clsDAL.InsertRow(vdrSubmission, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Same update-or-insert choice as the other SaveRow, run on the caller's connection and
        /// transaction.
        /// </summary>
        public bool SaveRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                if (vdrSubmission.lngPKSubmission > 0)
                {
                    blnReturn = clsDAL.UpdateRow(vdrSubmission, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = clsDAL.InsertRow(vdrSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtSubmission with the DAL's selection for company key vintFK; a company with no
        /// submissions comes back through the DAL's own result, not an exception from this method.
        /// </summary>
        public bool GetRowsByFKCompany ( int vintFK, ref dstSubmission.tblSubmissionDataTable rdtSubmission )
        {
            //Get all the submissions for a company
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                blnReturn = clsDAL.SelectByFKCompany( vintFK, ref rdtSubmission );
            }

            catch ( System.Data.SqlClient.SqlException SqlExc )
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch ( Exception Exc )
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes through the DAL's company filter rather than by submission key, without
        /// validation.
        /// </summary>
        public bool DeleteRowsByFKCompany ( int vintFK )
        {
            bool blnReturn = true;
            clsDALSubmission clsDAL = new clsDALSubmission();

            try
            {
                // vintFK is the company key; the bool returned is the DAL's own result for the
                // delete.
                blnReturn = clsDAL.DeleteByFKCompany( vintFK );
            }

            catch ( System.Data.SqlClient.SqlException SqlExc )
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch ( Exception Exc )
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
    }
}
