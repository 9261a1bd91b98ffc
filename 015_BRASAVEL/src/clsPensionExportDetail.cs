/*
 * Provides the business-layer entry point for pension export detail records. Every public method
 * builds a new clsDALPensionExportDetail, passes its arguments through, and returns the data
 * layer's boolean. Reads fill a tblPensionExportDetailDataTable supplied by the caller. Keyed
 * reads and deletes work by the detail's own key or by one of three foreign keys: the export, the
 * export field, or the export group. InsertRow and UpdateRow run clsPensionExportDetailValidate
 * first, while SaveRow skips validation and picks insert or update from the key. Overloads that
 * take a SqlConnection and a SqlTransaction run the write on the caller's transaction, and every
 * catch block rethrows rather than returning.
 */
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsPensionExportDetail
    {
        /// <summary>
        /// Loads the detail keyed by vintPK into rdtPensionExportDetail, which the caller reads
        /// after the call. The result is the data layer's SelectRow result, unchanged.
        /// </summary>
        public bool GetPensionExportDetailRow(int vintPK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.SelectRow(vintPK, ref rdtPensionExportDetail);
            }
            catch (SqlException dbEx)
            {
                // Both catch blocks set the result and then rethrow, so the return below runs only
                // when the data-layer call raised no exception.
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills the caller's table through SelectRows, which receives no filter from this method,
        /// so the rows returned depend only on the data layer.
        /// </summary>
        public bool GetPensionExportDetailRows(ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.SelectRows(ref rdtPensionExportDetail);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes the detail keyed by vintPK and returns the data layer's DeleteRow result as is.
        /// </summary>
        public bool DeletePensionExportDetailRow(int vintPK)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.DeleteRow(vintPK);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Takes no argument, so the scope of the delete is set entirely by
        /// clsDALPensionExportDetail.DeleteRows.
        /// </summary>
        public bool DeletePensionExportDetailRows()
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.DeleteRows();
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        /// <summary>
        /// Validates before inserting. ValidatePensionExportDetail adds its messages to
        /// rlsBLLMessage, and on failure the method returns false without a database call, so
        /// rintPKRowJustInserted keeps the caller's value. Otherwise rintPKRowJustInserted is
        /// passed by reference to the data layer's InsertRow.
        /// </summary>
        public bool InsertRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            clsPensionExportDetailValidate pensionExportDetailValidate = new clsPensionExportDetailValidate();

            try
            {
                if (pensionExportDetailValidate.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage))
                {
                    blnResult = dalPensionExportDetail.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted);

                }
                else
                {
                    // Validation failed, and rlsBLLMessage holds the reasons for the caller.
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Follows the same validate-then-insert flow, but the insert is handed the caller's rcnn
        /// and rtrn, so it can belong to work already running in that transaction. Opening,
        /// committing and closing are left to the caller.
        /// </summary>
        public bool InsertRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            clsPensionExportDetailValidate pensionExportDetailValidate = new clsPensionExportDetailValidate();

            try
            {
                if (pensionExportDetailValidate.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage))
                {
                    blnResult = dalPensionExportDetail.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Validates and then updates. On a failed validation it returns false with messages in
        /// rlsBLLMessage and makes no database call.
        /// </summary>
        public bool UpdateRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            clsPensionExportDetailValidate pensionExportDetailValidate = new clsPensionExportDetailValidate();

            try
            {
                if (pensionExportDetailValidate.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage))
                {
                    blnResult = dalPensionExportDetail.UpdateRow(vdrPensionExportDetail);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional update. After validation passes, the row is written through the caller's
        /// rcnn and rtrn, which this method does not open or close.
        /// </summary>
        public bool UpdateRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            clsPensionExportDetailValidate pensionExportDetailValidate = new clsPensionExportDetailValidate();

            try
            {
                if (pensionExportDetailValidate.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage))
                {
                    blnResult = dalPensionExportDetail.UpdateRow(vdrPensionExportDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }


        /// <summary>
        /// A positive lngPKPensionExportDetail routes the row to UpdateRow, and zero or a negative
        /// value routes it to InsertRow. No validator runs here, so rlsBLLMessage is accepted but
        /// not changed. Example: a row with key 12 is updated and rintPKRowJustInserted keeps its
        /// value, while a row with key 0 is inserted.
        /// </summary>
        public bool SaveRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                if (vdrPensionExportDetail.lngPKPensionExportDetail > 0)//this is an update
                {
                    blnResult = dalPensionExportDetail.UpdateRow(vdrPensionExportDetail);
                }
                else//this is an insert
                {
                    blnResult = dalPensionExportDetail.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted);

                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Uses the same positive-key rule as the other SaveRow, with both branches running on the
        /// caller's rcnn and rtrn. As there, the row is not validated.
        /// </summary>
        public bool SaveRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                if (vdrPensionExportDetail.lngPKPensionExportDetail > 0)//this is an update
                {
                    blnResult = dalPensionExportDetail.UpdateRow(vdrPensionExportDetail, ref rcnn, ref rtrn);
                }
                else//this is an insert
                {
                    blnResult = dalPensionExportDetail.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }


        /// <summary>
        /// Loads the details linked to the pension export key vintFK into the caller's table, using
        /// SelectByFKPensionExport.
        /// </summary>
        public bool GetRowsByFKPensionExport(int vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.SelectByFKPensionExport(vintFK, ref rdtPensionExportDetail);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Loads the details for a different foreign key, the export field, through
        /// SelectByFKPensionExportField. The same vintFK value means something different here than
        /// in GetRowsByFKPensionExport, so the caller must pass a field key.
        /// </summary>
        public bool GetRowsByFKPensionExportField(int vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.SelectByFKPensionExportField(vintFK, ref rdtPensionExportDetail);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Loads the details linked to the export group key vintFK through
        /// SelectByFKPensionExportGroup. The rows go into the caller's table, as in the other keyed
        /// reads.
        /// </summary>
        public bool GetRowsByFKPensionExportGroup(int vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.SelectByFKPensionExportGroup(vintFK, ref rdtPensionExportDetail);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }




        /// <summary>
        /// Removes the details linked to pension export key vintFK and returns the result of
        /// DeleteByFKPensionExport.
        /// </summary>
        public bool DeleteRowsByFKPensionExport(int vintFK)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.DeleteByFKPensionExport(vintFK);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes by export field key rather than export key, so passing an export key here would
        /// target a different set of rows. The result is the data layer's
        /// DeleteByFKPensionExportField result.
        /// </summary>
        public bool DeleteRowsByFKPensionExportField(int vintFK)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.DeleteByFKPensionExportField(vintFK);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes the details linked to export group key vintFK through
        /// DeleteByFKPensionExportGroup, and returns that call's boolean.
        /// </summary>
        public bool DeleteRowsByFKPensionExportGroup(int vintFK)
        {
            bool blnResult = true;

            clsDALPensionExportDetail dalPensionExportDetail = new clsDALPensionExportDetail();

            try
            {
                blnResult = dalPensionExportDetail.DeleteByFKPensionExportGroup(vintFK);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }


    }
}
