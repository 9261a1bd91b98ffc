/*
 * Delegates every read and write of pension sync submission company link rows to
 * clsDALPensionSyncSubmissionCompanyLink and returns its Boolean. InsertRow and UpdateRow run
 * clsPensionSyncSubmissionCompanyLinkValidate before touching the data layer, while SaveRow skips
 * that step and routes by the row's key. Each write comes in a plain form and in one that forwards
 * a caller's SqlConnection and SqlTransaction, letting several writes share one transaction.
 * Lookups exist by primary key, for all rows, and by the Company and PensionSyncTransaction
 * foreign keys. No state survives a call.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    #region Class clsPensionSyncSubmissionCompanyLink
    /// <summary>
    /// Every method builds its own data-layer and validator objects, so one instance can serve any
    /// number of calls in any order.
    /// </summary>
    public class clsPensionSyncSubmissionCompanyLink
    {
        #region  Select Rows

        /// <summary>
        /// Fills the caller's table, passed by ref, with the row for primary key vintPK and returns
        /// the data layer's found flag.
        /// </summary>
        public Boolean GetPensionSyncSubmissionCompanyLinkRow(int vintPK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
        {
            Boolean blnRecordFound = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                blnRecordFound = objDALPensionSyncSubmissionCompanyLink.SelectRow(vintPK, ref rdtPensionSyncSubmissionCompanyLink);
            }
            catch (SqlException sqlExcp)
            {
                // Setting the flag here does not change the outcome, because the rethrow ends the
                // method and the caller receives the SqlException instead of a return value.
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
        /// Passes the table straight to SelectRows with no filter; the row set and the meaning of
        /// the returned flag both come from the data layer.
        /// </summary>
        public Boolean GetPensionSyncSubmissionCompanyLinkRows(ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
        {
            Boolean blnRecordsFound = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                blnRecordsFound = objDALPensionSyncSubmissionCompanyLink.SelectRows(ref rdtPensionSyncSubmissionCompanyLink);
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
        /// Deletes one link row by primary key and reports the data layer's success flag; unlike
        /// inserts and updates, no validation step comes first.
        /// </summary>
        public Boolean DeletePensionSyncSubmissionCompanyLinkRow(int vintPK)
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objClsDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                blnSuccess = objClsDALPensionSyncSubmissionCompanyLink.DeleteRow(vintPK);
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
        /// No argument narrows this delete, so which rows go is decided only by DeleteRows in the
        /// data layer.
        /// </summary>
        public Boolean DeletePensionSyncSubmissionCompanyLinkRows()
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objClsDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                blnSuccess = objClsDALPensionSyncSubmissionCompanyLink.DeleteRows();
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
        /// Runs validation before inserting, without a caller transaction: the row goes to the
        /// validator with the message list by ref, and only an approved row reaches the data layer,
        /// which reports the new key through rintPKRowJustInserted.
        /// </summary>
        public Boolean InsertRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
            clsPensionSyncSubmissionCompanyLinkValidate objdtoValidate = new clsPensionSyncSubmissionCompanyLinkValidate();

            try
            {
                if (objdtoValidate.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted);
                }
                else
                {
                    // Rejected by validation: nothing is written, and the key output keeps the
                    // value the caller passed in.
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
        /// Same as the plain InsertRow, but rcnn and rtrn are passed on to the data layer so the
        /// insert can be committed or rolled back with the caller's other work; nothing here ends
        /// the transaction.
        /// </summary>
        public Boolean InsertRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
            clsPensionSyncSubmissionCompanyLinkValidate objdtoValidate = new clsPensionSyncSubmissionCompanyLinkValidate();

            try
            {
                if (objdtoValidate.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates first and updates only on approval; on rejection false is returned and this
        /// call writes nothing.
        /// </summary>
        public Boolean UpdateRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
            clsPensionSyncSubmissionCompanyLinkValidate objdtoValidate = new clsPensionSyncSubmissionCompanyLinkValidate();

            try
            {
                if (objdtoValidate.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink);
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
        /// Transactional update: the validator still runs first, then the update is made on the
        /// caller's rcnn and rtrn, leaving commit or rollback to the caller.
        /// </summary>
        public Boolean UpdateRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
            clsPensionSyncSubmissionCompanyLinkValidate objdtoValidate = new clsPensionSyncSubmissionCompanyLinkValidate();

            try
            {
                if (objdtoValidate.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink, ref rcnn, ref rtrn);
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
        /// Inserts or updates by key, calling the data layer directly; no validator runs here, so
        /// rlsBLLMessage receives nothing from this method.
        /// </summary>
        public Boolean SaveRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                // For example, lngPKPensionSyncSubmissionCompanyLink of 7 routes to UpdateRow and
                // leaves rintPKRowJustInserted unchanged, while 0 or any negative value routes to
                // InsertRow, which reports the new key back through rintPKRowJustInserted.
                if (vdrPensionSyncSubmissionCompanyLink.lngPKPensionSyncSubmissionCompanyLink > 0)
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink);
                }
                else
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted);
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
        /// Transactional SaveRow: the same greater-than-zero test chooses update or insert, and
        /// either way the write runs on the caller's connection and transaction.
        /// </summary>
        public Boolean SaveRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                if (vdrPensionSyncSubmissionCompanyLink.lngPKPensionSyncSubmissionCompanyLink > 0)
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Reads the link rows tied to the Company key vintFK into the caller's table via
        /// SelectByFKCompany; the return flag is the data layer's.
        /// </summary>
        public Boolean GetRowsByFKCompany(Int32 vintFK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
        {
            Boolean blnRecordFound = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                blnRecordFound = objDALPensionSyncSubmissionCompanyLink.SelectByFKCompany(vintFK, ref rdtPensionSyncSubmissionCompanyLink);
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

        /// <summary>
        /// Works like GetRowsByFKCompany but keys on the PensionSyncTransaction foreign key,
        /// filling the same table type through SelectByFKPensionSyncTransaction.
        /// </summary>
        public Boolean GetRowsByFKPensionSyncTransaction(Int32 vintFK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
        {
            Boolean blnRecordFound = true;
            clsDALPensionSyncSubmissionCompanyLink objDALPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

            try
            {
                blnRecordFound = objDALPensionSyncSubmissionCompanyLink.SelectByFKPensionSyncTransaction(vintFK, ref rdtPensionSyncSubmissionCompanyLink);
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

    }
    #endregion
}
