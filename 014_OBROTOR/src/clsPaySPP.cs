/*
 * Wraps clsDALPaySPP for tblPaySPP rows. Each method builds a new data-access object, hands it a
 * key, a row or a typed table, and returns the bool it reports. Inserts and updates first run
 * clsPaySPPValidate and reach the data layer only when it returns true, with messages collected in
 * the caller's list. Each write has a second overload that passes a caller-supplied SqlConnection
 * and SqlTransaction to the data layer, so several writes can share one transaction. Nothing is
 * kept between calls, and caught exceptions are rethrown.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPaySPPTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using QPAYE1617;

namespace OBROTOR
{
    public class clsPaySPP
    {

        /// <summary>
        /// Fetches one row by primary key. rdtPaySPP is passed by ref so the data layer can fill or
        /// replace the caller's table, and the result is whatever SelectRow reports.
        /// </summary>
        public bool GetPaySPPRow(Int32 vintPK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
        {
            bool blnRtn = true;
            // The data-access object is built outside the try, so an exception from its
            // constructor reaches the caller without passing through the catch blocks.
            clsDALPaySPP objData = new clsDALPaySPP();
            try 
            { 
                blnRtn = objData.SelectRow(vintPK, ref rdtPaySPP); 
            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    // SQL failures leave by rethrow, not as a false return, so callers must catch
			    // them. A false result comes only from the data layer, or from validation in the
			    // write methods.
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
        /// Loads every row into rdtPaySPP through SelectRows; this layer applies no filter.
        /// </summary>
        public bool GetPaySPPRows(ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
        {
            bool blnRtn = true;
            clsDALPaySPP objData = new clsDALPaySPP();
            try 
            { 
                blnRtn = objData.SelectRows(ref rdtPaySPP); 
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
        /// Deletes the single row whose key is vintPK; the result is the data layer's own report.
        /// </summary>
        public bool DeletePaySPPRow(Int32 vintPK)
        {
            bool blnRtn = true;
			clsDALPaySPP objData = new clsDALPaySPP();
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
        /// Takes no key and calls DeleteRows, so it acts on the table as the data layer defines it,
        /// not on rows loaded into any DataTable.
        /// </summary>
        public bool DeletePaySPPRows()
        {
            bool blnRtn = true;
			clsDALPaySPP objData = new clsDALPaySPP();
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
        /// Validates, then inserts. rintPKRowJustInserted is passed by ref so the data layer can
        /// set the new key.
        /// </summary>
        public bool InsertRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPaySPP objData = new clsDALPaySPP();
            clsPaySPPValidate objValid = new clsPaySPPValidate();
            try
            {
                // Validation runs first and adds any messages to rlsBLLMessage. When it returns
                // false nothing is written and rintPKRowJustInserted keeps the caller's value.
                if (objValid.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.InsertRow(vdrPaySPP, ref rintPKRowJustInserted);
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
        /// Same flow as the overload above, but rcnn and rtrn go to the data layer so the insert
        /// runs on the caller's connection and transaction. This method neither commits nor rolls
        /// back.
        /// </summary>
        public bool InsertRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,  ref System.Data.SqlClient.SqlConnection rcnn,  ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPaySPP objData = new clsDALPaySPP();
            clsPaySPPValidate objValid = new clsPaySPPValidate();
            try
            {
                if (objValid.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.InsertRow(vdrPaySPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates, then updates through UpdateRow; a row that fails validation is never sent to
        /// the data layer.
        /// </summary>
        public bool UpdateRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
			clsDALPaySPP objData = new clsDALPaySPP();
            clsPaySPPValidate objValid = new clsPaySPPValidate();
            try
            {
                if (objValid.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.UpdateRow(vdrPaySPP);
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
        /// Transactional form of UpdateRow. Commit or rollback of rtrn is not done here.
        /// </summary>
        public bool UpdateRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage,  ref System.Data.SqlClient.SqlConnection rcnn,  ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
			clsDALPaySPP objData = new clsDALPaySPP();
            clsPaySPPValidate objValid = new clsPaySPPValidate();
            try
            {
                if (objValid.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage) == true)
                {
                    blnRtn = objData.UpdateRow(vdrPaySPP, ref rcnn, ref rtrn);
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
        /// Chooses update or insert by the row's own key. A row with lngPKPaySPP of 12 updates row
        /// 12, while 0 or a negative value inserts and reports the new key through
        /// rintPKRowJustInserted. Unlike InsertRow and UpdateRow it does not call ValidatePaySPP,
        /// so rlsBLLMessage is left as passed.
        /// </summary>
        public bool SaveRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
			clsDALPaySPP objData = new clsDALPaySPP();
            try
            {
                // Only a strictly positive key counts as an existing row. On the update path
                // rintPKRowJustInserted is not assigned, so read it only after an insert.
                if (vdrPaySPP.lngPKPaySPP > 0)
                {
                    blnRtn = objData.UpdateRow(vdrPaySPP);
                }
                else
                {
                    blnRtn = objData.InsertRow(vdrPaySPP, ref rintPKRowJustInserted);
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
        /// Transactional twin of SaveRow, with the same key test and no validation step; both
        /// branches pass rcnn and rtrn through.
        /// </summary>
        public bool SaveRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,  ref System.Data.SqlClient.SqlConnection rcnn,  ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
			clsDALPaySPP objData = new clsDALPaySPP();
            try
            {
                if (vdrPaySPP.lngPKPaySPP > 0)
                {
                    blnRtn = objData.UpdateRow(vdrPaySPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objData.InsertRow(vdrPaySPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Loads the rows whose pay foreign key equals vintFK into rdtPaySPP.
        /// </summary>
        public bool GetRowsByFKPay(Int32 vintFK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
        {
            bool blnRtn = true;
            clsDALPaySPP objData = new clsDALPaySPP();
            try 
            { 
                blnRtn = objData.SelectByFKPay(vintFK, ref rdtPaySPP); 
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
        /// Deletes every row that points at pay vintFK in one data-layer call; the bool is
        /// DeleteByFKPay's own result.
        /// </summary>
        public bool DeleteRowsByFKPay(Int32 vintFK)
        {
            bool blnRtn = true;
			clsDALPaySPP objData = new clsDALPaySPP();
            try
            {
                blnRtn = objData.DeleteByFKPay(vintFK);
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
