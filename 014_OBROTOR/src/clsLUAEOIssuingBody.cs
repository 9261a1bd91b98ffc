/*
 * Business-layer wrapper for issuing-body lookup rows. Every read, delete and write builds a fresh
 * clsDALLUAEOIssuingBody inside the call and forwards to it, so no state is kept between calls.
 * Insert and update first run the row through clsLUAEOIssuingBodyValidate and reach the data layer
 * only when that returns true. SaveRow instead picks update or insert from the row's key. Each
 * write also has an overload that forwards the caller's SqlConnection and SqlTransaction, so
 * several writes can share one transaction that the caller opens and ends.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsLUAEOIssuingBody
    {



        /// <summary>
        /// Fills the caller's typed table with the row whose key is vintPK and returns the data
        /// layer's found flag. The table is passed by reference, so the results land in the
        /// caller's own instance.
        /// </summary>
        public Boolean GetLUAEOIssuingBodyRow(Int32 vintPK, ref dstLUAEOIssuingBody.tblLUAEOIssuingBodyDataTable rdtLUAEOIssuingBody)
        {
            Boolean blnRowsFound = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();

            try
            {
                blnRowsFound = clsDAL.SelectRow(vintPK, ref rdtLUAEOIssuingBody);
            }
            catch (SqlException SQLex)
            {
                blnRowsFound = false;
                // Both catch blocks pass the exception on. A database failure therefore reaches
                // the caller as an exception, not as a false return value.
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRowsFound = false;
                throw ex;
            }

            return blnRowsFound;
        }

        /// <summary>
        /// Works like the single-row read but takes no key, so the data layer's SelectRows decides
        /// which rows fill the table.
        /// </summary>
        public Boolean GetLUAEOIssuingBodyRows(ref dstLUAEOIssuingBody.tblLUAEOIssuingBodyDataTable rdtLUAEOIssuingBody)
        {
            Boolean blnRowsFound = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();

            try
            {
                blnRowsFound = clsDAL.SelectRows( ref rdtLUAEOIssuingBody);
            }
            catch (SqlException SQLex)
            {
                blnRowsFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRowsFound = false;
                throw ex;
            }

            return blnRowsFound;
        }
        /// <summary>
        /// Deletes by key through the data layer with no validation first. The returned flag is
        /// whatever DeleteRow reports.
        /// </summary>
        public Boolean DeleteLUAEOIssuingBodyRow(Int32 vintPK)
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();

            try
            {
                blnSuccess = clsDAL.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Calls DeleteRows with no key or filter, so the data layer alone sets the scope of the
        /// delete.
        /// </summary>
        public Boolean DeleteLUAEOIssuingBodyRows()
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();

            try
            {
                blnSuccess = clsDAL.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }


        /// <summary>
        /// Validates, then inserts. rintPKRowJustInserted goes by reference to the data-layer
        /// insert, so any key written there reaches the caller. When validation fails it keeps the
        /// value the caller passed in.
        /// </summary>
        public Boolean InsertRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();

            clsLUAEOIssuingBodyValidate clsVal = new clsLUAEOIssuingBodyValidate();


            try
            {
                // The message list goes to the validator by reference, so anything it records is
                // visible to the caller. A false result skips the database entirely and the method
                // returns false.
                if (clsVal.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage))
                {
                    blnSuccess = clsDAL.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }
        /// <summary>
        /// Transactional form of InsertRow. rcnn and rtrn pass straight through to the data layer,
        /// and this method neither opens, commits, rolls back nor closes them.
        /// </summary>
        public Boolean InsertRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                                 ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();

            clsLUAEOIssuingBodyValidate clsVal = new clsLUAEOIssuingBodyValidate();


            try
            {
                if (clsVal.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage))
                {
                    blnSuccess = clsDAL.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted,
                                                  ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Updates the row only if the validator accepts it. Otherwise it returns false without
        /// touching the database.
        /// </summary>
        public Boolean UpdateRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody,
                                 ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();
            clsLUAEOIssuingBodyValidate clsVal = new clsLUAEOIssuingBodyValidate();

            try
            {
                if (clsVal.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage ) )
                {
                    blnSuccess = clsDAL.UpdateRow(vdrLUAEOIssuingBody);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Uses the same validation gate as the overload above. The caller's connection and
        /// transaction are forwarded, so the update becomes part of the caller's transaction.
        /// </summary>
        public Boolean UpdateRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody,
                                 ref List<clsBLLMessage> rlsBLLMessage , ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();
            clsLUAEOIssuingBodyValidate clsVal = new clsLUAEOIssuingBodyValidate();

            try
            {
                if (clsVal.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage))
                {
                    blnSuccess = clsDAL.UpdateRow(vdrLUAEOIssuingBody, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


    

        /// <summary>
        /// Chooses between update and insert from the row's key and calls the data layer directly,
        /// with no validator step in between.
        /// </summary>
        public Boolean SaveRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();


            try
            {
                // A positive key routes to the update: key 17 calls UpdateRow, while 0 or any
                // negative value calls InsertRow.
                if (vdrLUAEOIssuingBody.lngPKLUAEOIssuingBody > 0)
                {
                    blnSuccess = clsDAL.UpdateRow(vdrLUAEOIssuingBody);
                }
                else
                {
                    // Only this branch can set rintPKRowJustInserted. On the update path it keeps
                    // whatever value the caller passed in.
                    blnSuccess = clsDAL.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }
        /// <summary>
        /// Makes the same key-based choice as the overload above and forwards the caller's
        /// connection and transaction to whichever data-layer call is made.
        /// </summary>
        public Boolean SaveRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                                 ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;

            clsDALLUAEOIssuingBody clsDAL = new clsDALLUAEOIssuingBody();


            try
            {
                if (vdrLUAEOIssuingBody.lngPKLUAEOIssuingBody > 0)
                {
                    blnSuccess = clsDAL.UpdateRow(vdrLUAEOIssuingBody, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = clsDAL.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted,
                                                  ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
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
