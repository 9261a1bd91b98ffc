/*
 * Gives business-layer access to tblPensionExportDetail rows. Every read and write goes to a new
 * clsPensionExportDetail data-access object per call, and the method returns the bool it reports.
 * Inserts and updates pass through clsPensionExportDetailValidate first and reach the database
 * only when it returns true. SaveRow instead goes straight to update or insert based on the row's
 * key. Rows can be read or deleted by primary key, in full, or by one of three foreign keys:
 * pension export, export field and export group. Each write comes in a pair whose second form
 * shares a caller's SqlConnection and SqlTransaction.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPensionExportDetailTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using QPAYE1617;

namespace OBROTOR
{
    public class clsPensionExportDetail
    {

        /// <summary>
        /// Reads the row keyed vintPK into rdtPensionExportDetail. The table goes by ref so the
        /// data layer may fill or replace it, and the returned bool is SelectRow's.
        /// </summary>
        public bool GetPensionExportDetailRow(Int32 vintPK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnRtn = true;
            // This class keeps no data-access object between calls; each method builds its own.
            clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try 
            { 
                blnRtn = objData.SelectRow(vintPK, ref rdtPensionExportDetail); 
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    // Database errors are rethrown, so callers see an exception rather than false.
			    // False comes only from the data layer's own result.
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Loads all rows through SelectRows; this layer applies no filter.
        /// </summary>
        public bool GetPensionExportDetailRows(ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnRtn = true;
            clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try 
            { 
                blnRtn = objData.SelectRows(ref rdtPensionExportDetail); 
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Deletes the one row keyed vintPK and returns what DeleteRow reports.
        /// </summary>
        public bool DeletePensionExportDetailRow(Int32 vintPK)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try
            {
                blnRtn = objData.DeleteRow(vintPK);
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Calls DeleteRows with no key, so it acts on the table as a whole rather than on any
        /// loaded DataTable.
        /// </summary>
        public bool DeletePensionExportDetailRows()
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try
            {
                blnRtn = objData.DeleteRows();
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Insert behind a validation gate. On success the data layer can set the new key through
        /// the by-ref rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            clsPensionExportDetailValidate objValid = new clsPensionExportDetailValidate();
            try
            {
                // If validation returns false, the method returns false without touching the
                // database, and rintPKRowJustInserted keeps what the caller passed in.
                if (objValid.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Same gate as the overload above, but rcnn and rtrn go to the data layer so the insert
        /// joins the caller's transaction. Nothing here commits or rolls back, so after a false
        /// return that choice stays with the caller.
        /// </summary>
        public bool InsertRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,  ref System.Data.SqlClient.SqlConnection rcnn,  ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            clsPensionExportDetailValidate objValid = new clsPensionExportDetailValidate();
            try
            {
                if (objValid.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Validated update of an existing row. The row's key is not checked here, so what happens
        /// with a non-positive key is up to UpdateRow.
        /// </summary>
        public bool UpdateRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            clsPensionExportDetailValidate objValid = new clsPensionExportDetailValidate();
            try
            {
                if (objValid.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.UpdateRow(vdrPensionExportDetail);
                }
                else
                {
                    blnRtn = false;
                }
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Transactional update on the caller's rcnn and rtrn, again gated by validation, with no
        /// commit or rollback in this method.
        /// </summary>
        public bool UpdateRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref List<clsBLLMessage> rlsBLLMessage,  ref System.Data.SqlClient.SqlConnection rcnn,  ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            clsPensionExportDetailValidate objValid = new clsPensionExportDetailValidate();
            try
            {
                if (objValid.ValidatePensionExportDetail(vdrPensionExportDetail, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.UpdateRow(vdrPensionExportDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Upsert keyed on lngPKPensionExportDetail. A row with key 7 goes to UpdateRow, while one
        /// with 0 or any value not above zero goes to InsertRow and reports its new key. No
        /// validation runs and rlsBLLMessage is never read or written, so rows saved here do not
        /// pass through the checks that InsertRow and UpdateRow apply.
        /// </summary>
        public bool SaveRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try
            {
                // Only a strictly positive key means the row already exists. rintPKRowJustInserted
                // is left unchanged on the update path.
                if (vdrPensionExportDetail.lngPKPensionExportDetail > 0)
                {
                    blnRtn = objData.UpdateRow(vdrPensionExportDetail);
                }
                else
                {
                    blnRtn = objData.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted);
                }
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Transactional upsert with the same key test. Both branches carry rcnn and rtrn, so
        /// either write joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,  ref System.Data.SqlClient.SqlConnection rcnn,  ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try
            {
                if (vdrPensionExportDetail.lngPKPensionExportDetail > 0)
                {
                    blnRtn = objData.UpdateRow(vdrPensionExportDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objData.InsertRow(vdrPensionExportDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Loads the detail rows belonging to pension export vintFK into rdtPensionExportDetail.
        /// </summary>
        public bool GetRowsByFKPensionExport(Int32 vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnRtn = true;
            clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try 
            { 
                blnRtn = objData.SelectByFKPensionExport(vintFK, ref rdtPensionExportDetail); 
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Same shape as the method above, but filtered by the export-field key. All three
        /// GetRowsBy methods take the same Int32 and table type, so the compiler cannot catch an id
        /// passed to the wrong one.
        /// </summary>
        public bool GetRowsByFKPensionExportField(Int32 vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnRtn = true;
            clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try 
            { 
                blnRtn = objData.SelectByFKPensionExportField(vintFK, ref rdtPensionExportDetail); 
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Filters by the export-group key and fills rdtPensionExportDetail the same way as the
        /// other two readers.
        /// </summary>
        public bool GetRowsByFKPensionExportGroup(Int32 vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
            bool blnRtn = true;
            clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try 
            { 
                blnRtn = objData.SelectByFKPensionExportGroup(vintFK, ref rdtPensionExportDetail); 
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Deletes all detail rows tied to pension export vintFK in one data-layer call.
        /// </summary>
        public bool DeleteRowsByFKPensionExport(Int32 vintFK)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try
            {
                blnRtn = objData.DeleteByFKPensionExport(vintFK);
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Deletes detail rows by export-field key. Like the readers, the three delete methods
        /// share a signature, so choose by the kind of key you hold.
        /// </summary>
        public bool DeleteRowsByFKPensionExportField(Int32 vintFK)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try
            {
                blnRtn = objData.DeleteByFKPensionExportField(vintFK);
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
        /// <summary>
        /// Deletes detail rows by export-group key; the returned bool is
        /// DeleteByFKPensionExportGroup's own report.
        /// </summary>
        public bool DeleteRowsByFKPensionExportGroup(Int32 vintFK)
        {
            bool blnRtn = true;
			clsDALPensionExportDetail objData = new clsDALPensionExportDetail();
            try
            {
                blnRtn = objData.DeleteByFKPensionExportGroup(vintFK);
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
		    return blnRtn;
        }
    }
}
