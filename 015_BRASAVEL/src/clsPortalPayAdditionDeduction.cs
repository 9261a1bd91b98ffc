/*
 * Provides a business layer over the portal view of pay additions and deductions. The read methods
 * hand the caller's typed table to clsDALPortalPayAdditionDeduction and return its success flag.
 * SavePortalPayAdditionDeduction writes one portal row back to the pay addition/deduction table.
 * It opens its own connection and transaction, then loads the matching table row or creates a new
 * one with defaults. It passes the row through
 * TransferPortalPayAdditionDeductionToPayAdditionDeduction and saves it with
 * clsPayAdditionDeduction.SaveRow on that connection and transaction. It commits when the save
 * succeeds and rolls back when it fails.
 */
using System.Collections.Generic;
using System.Linq;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Data;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so every call builds its own DAL or business objects and shares no state
    /// with other calls.
    /// </summary>
    public class clsPortalPayAdditionDeduction
    {
        /// <summary>
        /// Fills the caller's view table with the row whose key is vintPK. The result is whatever
        /// SelectRow reports. The false assignments in the catch blocks are followed by a rethrow,
        /// so the caller sees false only when the DAL itself returns false.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Select)]
        public bool GetPortalPayAdditionDeductionRow(int vintPK, ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnOK = true;
            clsDALPortalPayAdditionDeduction objDALPortalPayAdditionDeduction = new clsDALPortalPayAdditionDeduction();
            try
            {
                blnOK = objDALPortalPayAdditionDeduction.SelectRow(vintPK, ref rdtPortalPayAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//GetPortalPayAdditionDeductionRow

        /// <summary>
        /// Same as the single-row read, but selects by the foreign key vintFK through
        /// SelectRowByPay, so the table may receive rows belonging to that pay.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Select)]
        public bool GetPortalPayAdditionDeductionRowByPay(int vintFK, ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnOK = true;
            clsDALPortalPayAdditionDeduction objDALPortalPayAdditionDeduction = new clsDALPortalPayAdditionDeduction();
            try
            {
                blnOK = objDALPortalPayAdditionDeduction.SelectRowByPay(vintFK, ref rdtPortalPayAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//GetPortalPayAdditionDeductionRowByPay

        /// <summary>
        /// Reads every row of the view into the caller's table through SelectRows, with no filter
        /// argument.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Select)]
        public bool GetPortalPayAdditionDeductionRows(ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnOK = true;
            clsDALPortalPayAdditionDeduction objDALPortalPayAdditionDeduction = new clsDALPortalPayAdditionDeduction();
            try
            {
                blnOK = objDALPortalPayAdditionDeduction.SelectRows(ref rdtPortalPayAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//GetPortalPayAdditionDeductionRows

        /// <summary>
        /// Both rows are passed by ref. SavePortalPayAdditionDeduction calls this on the
        /// existing-row path and on the new-row path, and goes on to SaveRow only when it returns
        /// true.
        /// </summary>
        public bool TransferPortalPayAdditionDeductionToPayAdditionDeduction(ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionRow rdrPayAdditionDeductionPortal,
                                                            ref dstPayAdditionDeduction.tblPayAdditionDeductionRow rdrPayAdditionDeduction)
        {
            bool blnOK = true;
            try
            {
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//TransferPortalPayAdditionDeductionToPayAdditionDeduction

        /// <summary>
        /// Returns true only when SaveRow succeeded and the transaction was committed. Validation
        /// or save messages from SaveRow are added to rlsBLLMessage.
        /// </summary>
        public bool SavePortalPayAdditionDeduction(dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionRow vdrPortalPayAdditionDeduction,
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALPayAdditionDeduction objDALPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeduction objBLLPayAdditionDeduction = new clsPayAdditionDeduction();
            clsConnection objClsConnection = new clsConnection();
            dstPayAdditionDeduction.tblPayAdditionDeductionDataTable dtblPayAdditionDeduction = new dstPayAdditionDeduction.tblPayAdditionDeductionDataTable();
            dstPayAdditionDeduction.tblPayAdditionDeductionRow drwPayAdditionDeduction;
            string strPath = "";
            SqlTransaction sqltrnx = null;
            int intPKPayAdditionDeductionJustInserted = 0;
            int intPK = 0;
            try
            {
                // Fills strPath by ref with the connection string that the new SqlConnection below
                // uses.
                objClsConnection.GetConnectionString(ref strPath);
                SqlConnection sqlcnnx = new SqlConnection(strPath);
                SqlCommand sqlcmd = sqlcnnx.CreateCommand();
                sqlcnnx.Open();
                // The transaction is begun before any row work, and the same connection and
                // transaction are passed to SaveRow, so the Commit or Rollback here decides
                // whether that save persists.
                sqltrnx = sqlcnnx.BeginTransaction();
                sqlcmd.Transaction = sqltrnx;
                // A positive lngPKPayAdditionDeduction means the portal row points at an existing
                // table row: key 42 loads row 42 for update. A key of 0 or less builds a fresh row
                // instead.
                if (vdrPortalPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    intPK = vdrPortalPayAdditionDeduction.lngPKPayAdditionDeduction;
                    // The existing row is read through clsPayAdditionDeduction's own read, not on
                    // sqlcnnx. If no row matches the key, Rows[0] throws IndexOutOfRangeException,
                    // which the general catch rolls back and rethrows.
                    objBLLPayAdditionDeduction.GetPayAdditionDeductionRow(intPK, ref dtblPayAdditionDeduction);
                    drwPayAdditionDeduction = (dstPayAdditionDeduction.tblPayAdditionDeductionRow)dtblPayAdditionDeduction.Rows[0];
                    blnOK = TransferPortalPayAdditionDeductionToPayAdditionDeduction(ref vdrPortalPayAdditionDeduction, ref drwPayAdditionDeduction);
                }
                else
                {
                    // NewRow gives a detached row with the table's schema; it is not added to
                    // dtblPayAdditionDeduction and is passed on to SaveRow as it stands.
                    drwPayAdditionDeduction = (dstPayAdditionDeduction.tblPayAdditionDeductionRow)dtblPayAdditionDeduction.NewRow();
                    // Defaults are applied before the transfer, so values copied from the portal
                    // row win over any default.
                    SetDefaultsForNewPayAdditionDeduction(ref drwPayAdditionDeduction);
                    blnOK = TransferPortalPayAdditionDeductionToPayAdditionDeduction(ref vdrPortalPayAdditionDeduction, ref drwPayAdditionDeduction);
                }

                if (blnOK) //if values moved into structure ok
                {
                    // intPKPayAdditionDeductionJustInserted receives the key reported by SaveRow
                    // but is not returned to the caller.
                    if (objBLLPayAdditionDeduction.SaveRow(drwPayAdditionDeduction, ref intPKPayAdditionDeductionJustInserted,
                                                            ref rlsBLLMessage,
                                                            ref sqlcnnx, ref sqltrnx)) 

                    {
                        sqltrnx.Commit();
                        blnOK = true;
                    }
                    else
                    {
                        sqltrnx.Rollback();
                        blnOK = false;
                    }
                }
                // When the transfer returned false, neither Commit nor Rollback runs. Closing a
                // SqlConnection rolls back a transaction still pending on it.
                sqlcnnx.Close();
            }
            catch (SqlException ex)
            {
                // Undoes any work done inside the transaction before the exception is rethrown to
                // the caller.
                sqltrnx.Rollback();
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                sqltrnx.Rollback();
                blnOK = false;
                throw ex;
            }
            finally { }
            return blnOK;
        }//SavePortalPayAdditionDeduction

        /// <summary>
        /// Called only on the new-row path of SavePortalPayAdditionDeduction, before the transfer.
        /// It returns true.
        /// </summary>
        public bool SetDefaultsForNewPayAdditionDeduction(ref dstPayAdditionDeduction.tblPayAdditionDeductionRow rdrPayAdditionDeduction)
        {
            bool blnOK = true;
            try
            {
                //No defaults required at this time.
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (System.Exception ex)
            {
                throw ex;
            }
            return blnOK;
        }//SetDefaultsForNewPayAdditionDeduction 
    }
}
