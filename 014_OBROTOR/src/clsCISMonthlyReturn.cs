/*
 * Business-layer wrapper around the CIS monthly return data access class: each method builds its
 * own clsDALCISMonthlyReturn, forwards the call and returns the DAL's bool. Any exception is
 * caught and rethrown, so failures reach the caller as exceptions, not as false. Inserts and
 * updates first run clsCISMonthlyReturnValidate, which writes its messages into rlsBLLMessage, and
 * only a row it accepts reaches the database, while SaveRow chooses insert or update from the
 * primary key without that check. Overloads with a SqlConnection and SqlTransaction pass them on,
 * so the write joins work the caller controls.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen;
using GalneRen.Generic;
using GalneRen.WorkManagement;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no state, so one instance or many behave the same.
    /// </summary>
    public class clsCISMonthlyReturn
    {
        /// <summary>
        /// Loads the return whose key is vintPK into the caller's typed table through the DAL's
        /// SelectRow.
        /// </summary>
        public bool GetCISMonthlyReturnRow(int vintPK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                blnReturn = objDALCISMonthlyReturn.SelectRow(vintPK, ref rdtCISMonthlyReturn);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // A database error leaves the method as the rethrown exception, so callers handle
                // it with try/catch rather than by checking the bool.
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads all monthly returns through SelectRows; no company filter applies here, unlike
        /// GetRowsByFKCompany.
        /// </summary>
        public bool GetCISMonthlyReturnRows(ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                blnReturn = objDALCISMonthlyReturn.SelectRows(ref rdtCISMonthlyReturn);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes one return by key through DeleteRow; the result for a key that does not exist is
        /// whatever the DAL returns.
        /// </summary>
        public bool DeleteCISMonthlyReturnRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                blnReturn = objDALCISMonthlyReturn.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Clears every monthly return through DeleteRows, with no filter or validation in between.
        /// </summary>
        public bool DeleteCISMonthlyReturnRows()
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                blnReturn = objDALCISMonthlyReturn.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validate, then insert: an accepted row is inserted and its new key written to
        /// rintPKRowJustInserted, while a rejected row never reaches the DAL and the key keeps its
        /// incoming value.
        /// </summary>
        public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();
            clsCISMonthlyReturnValidate objCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();

            try
            {
                if (objCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage))
                {
                    blnReturn = objDALCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is reported as false, not as an exception; the reasons
                    // are in rlsBLLMessage.
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same path as the InsertRow above, but the DAL uses the caller's connection and
        /// transaction; nothing here commits or rolls back, so the caller decides whether the
        /// insert is kept.
        /// </summary>
        public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();
            clsCISMonthlyReturnValidate objCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();

            try
            {
                if (objCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage))
                {
                    blnReturn = objDALCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates the row into rlsBLLMessage and calls the DAL's UpdateRow only when it passes;
        /// otherwise false is returned and no update is sent.
        /// </summary>
        public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();
            clsCISMonthlyReturnValidate objCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();

            try
            {
                if (objCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage))
                {
                    blnReturn = objDALCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional UpdateRow: the same validation runs, then the update uses rcnn and rtrn as
        /// given.
        /// </summary>
        public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();
            clsCISMonthlyReturnValidate objCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();

            try
            {
                if (objCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage))
                {
                    blnReturn = objDALCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Picks the write by primary key: a key above zero updates the stored return, and zero or
        /// below inserts and reports the new key in rintPKRowJustInserted. For example, key 7
        /// updates record 7 and key 0 inserts. The validator is not called, so rlsBLLMessage is
        /// left as passed.
        /// </summary>
        public bool SaveRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool objReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                // A key of exactly 0, as on a row not yet stored, takes the insert branch.
                if (vdrCISMonthlyReturn.lngPKCISMonthlyReturn > 0)
                {
                    objReturn = objDALCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn);
                }
                else
                {
                    objReturn = objDALCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlex)
            {
                objReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                objReturn = false;
                throw ex;
            }

            // On the update path rintPKRowJustInserted is not written.
            return objReturn;
        }

        /// <summary>
        /// Same key-based choice as the SaveRow above, with both branches on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool objReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                if (vdrCISMonthlyReturn.lngPKCISMonthlyReturn > 0)
                {
                    objReturn = objDALCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn, ref rcnn, ref rtrn);
                }
                else
                {
                    objReturn = objDALCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlex)
            {
                objReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                objReturn = false;
                throw ex;
            }

            return objReturn;
        }

        /// <summary>
        /// Loads the returns whose company foreign key equals vintFK through SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                blnReturn = objDALCISMonthlyReturn.SelectByFKCompany(vintFK, ref rdtCISMonthlyReturn);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Passes the company key to the DAL's DeleteByFKCompany in a single call, with no
        /// validation and, unlike the transactional overloads, no connection or transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALCISMonthlyReturn objDALCISMonthlyReturn = new clsDALCISMonthlyReturn();

            try
            {
                blnReturn = objDALCISMonthlyReturn.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
