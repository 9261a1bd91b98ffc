/*
 * Moves employee pension fund records between the local tables and a portal. The read methods pass
 * straight through to data-access selects on the portal view: they fill a table the caller
 * supplies by ref and rethrow any exception. Upload results enter at
 * ProcessEmployeePensionFundResults and go on to UpdateEmployeePensionFundWPK. That method writes
 * the portal key and Sent status onto the local row, or parks the result in a temp table when the
 * local row does not exist yet. SavePortalEmployeePensionFund saves a local row inside its own SQL
 * transaction. Messages for the caller pile up in the list that each method receives by ref.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;

using DORVAVO;
using Datasets = DORVAVO.Datasets;
using GalneRen;
using BRASAVEL.Classes.WebAPI.Responses;
using GalneRen.Portal.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, and every method builds its own data-access or business objects, so an
    /// instance carries no state from one call to the next.
    /// </summary>
    public class clsPortalEmployeePensionFund
    {
        /// <summary>
        /// Fills the caller's table with the portal view row for vintPK and returns whatever
        /// SelectRow reports. Exceptions are rethrown, so a false result can only come from the
        /// data-access layer.
        /// </summary>
        public bool GetPortalEmployeePensionFundRow(Int32 vintPK, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool success = true;
            clsDALPortalEmployeePensionFund objDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                success = objDALPortalEmployeePensionFund.SelectRow(vintPK, ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success ;
        }

        /// <summary>
        /// Same pattern as the single-row read, but fills the table with every row SelectRows
        /// returns.
        /// </summary>
        public bool GetPortalEmployeePensionFundRows(ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool success = true;
            clsDALPortalEmployeePensionFund objDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                success = objDALPortalEmployeePensionFund.SelectRows(ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// A null list does nothing. Otherwise each result is handled in list order and the
        /// messages list must be non-null. Failed results become Critical "Upload Error" messages.
        /// Every other status goes to UpdateEmployeePensionFundWPK, and its bool result is not used
        /// here, so problems show up only through the messages it adds.
        /// </summary>
        public void ProcessEmployeePensionFundResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            //All employee pension funds from the portal
            if (lsResults != null)
            {
                foreach (clsResult objResult in lsResults)
                {
                    if (objResult.enmStatus == RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "EmployeePensionFund", objResult.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        // Results with any status other than Failed reach this call, not only ones
                        // marked as succeeded.
                        UpdateEmployeePensionFundWPK(objResult, ref lsBLLMessage);
                    }
                }//Next PensionFund
            }

        }

        /// <summary>
        /// Returns true only when the local row was found and UpdateRow succeeded. When the row is
        /// missing, the result is stored for later and this still returns false, so callers cannot
        /// tell deferral apart from failure by the return value.
        /// </summary>
        public bool UpdateEmployeePensionFundWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            //Update the EmployeePensionFund with the WPK from the portal
            bool success = false;
            Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable dtEmployeePensionFund = new Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drwEmployeePensionFund = (Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)(dtEmployeePensionFund.NewRow());
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            clsTempWPKUpdate objTempWPKUpdate = new clsTempWPKUpdate();

            // intLocalID is used as the local primary key. The lookup's bool decides between
            // updating now and deferring.
            if (objEmployeePensionFund.GetEmployeePensionFundRow(objResult.intLocalID, ref dtEmployeePensionFund))
            {
                success = SetRecordAsSubmittedToPortal(objResult, dtEmployeePensionFund, ref lsBLLMessage);
            }
            else
            {
                //Record not found so assume it hasn't been saved yet, save it to TempWPK
                objTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "EmployeePensionFund", ref lsBLLMessage);
            }

            return success;
        }

        /// <summary>
        /// Precondition: dtEmployeePensionFund already holds at least one row, which the caller
        /// guarantees by loading it just before. Only the first row is changed and written back
        /// through UpdateRow.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable dtEmployeePensionFund, ref List<clsBLLMessage> lsBLLMessage)
        {
            Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drwEmployeePensionFund = (Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)(dtEmployeePensionFund.NewRow());
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();

            // Replaces the detached row from NewRow with the loaded row, so the edits below apply
            // to the row that UpdateRow will save.
            drwEmployeePensionFund = dtEmployeePensionFund[0];

            drwEmployeePensionFund.lngWPKEmployeePensionFund = (Int32)objResult.intWPK;
            // Marking the row Sent together with storing its portal key is what records it as
            // uploaded.
            drwEmployeePensionFund.lngenmPortalRowStatus = (Int32)(GalneRen.Portal.Enums.PortalRowStatus.Sent);

            return objEmployeePensionFund.UpdateRow(drwEmployeePensionFund, ref lsBLLMessage);
        }

        /// <summary>
        /// Loads the local row whose key comes from the portal row, or starts a new one, then saves
        /// it through SaveRow on a connection and transaction opened here. It commits when SaveRow
        /// succeeds and rolls back otherwise. Exceptions roll back and are rethrown.
        /// </summary>
        public bool SavePortalEmployeePensionFund(Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundRow vdrPortalEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALEmployeePensionFund objDALEmployeePensionFund = new clsDALEmployeePensionFund();
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            clsConnection objConnection = new clsConnection();

            Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable dtEmployeePensionFund = new Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drwEmployeePensionFund;
            string Connection = "";

            // Create the transaction
            SqlTransaction objTransaction = null;

            int intUID = 0;
            int intCreateAction = 0;

            try
            {

                #region Start Transaction
                // The connection string is filled in by ref. The command below only carries the
                // transaction; SaveRow gets the connection and transaction directly.
                objConnection.GetConnectionString(ref Connection);
                SqlConnection objConnect = new SqlConnection(Connection);
                SqlCommand objCommand = objConnect.CreateCommand();

                // Create and Start the transaction. 
                objConnect.Open();
                // The transaction must start before SaveRow runs so the save can join it through
                // the ref parameters.
                objTransaction = objConnect.BeginTransaction();

                // Assign transaction to command. 
                objCommand.Transaction = objTransaction;
                #endregion






                #region Check If We Already Have A Row 


                // A key above zero means the row already exists locally. Zero or a negative key
                // starts a new row, for example lngPKEmployeePensionFund = 0 takes the else
                // branch.
                if (vdrPortalEmployeePensionFund.lngPKEmployeePensionFund > (Int32)0)
                {
                    intUID = vdrPortalEmployeePensionFund.lngPKEmployeePensionFund;
                    // The lookup's bool is not checked. If no row is found, Rows[0] throws, and
                    // the catch blocks roll back and rethrow.
                    objEmployeePensionFund.GetEmployeePensionFundRow(intUID, ref dtEmployeePensionFund);
                    drwEmployeePensionFund = (Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)(dtEmployeePensionFund.Rows[0]);
                }
                else
                {
                    // NewRow gives a detached row with the table's column defaults. SaveRow is
                    // left to decide between insert and update, and reports which through
                    // intCreateAction.
                    drwEmployeePensionFund = (Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)(dtEmployeePensionFund.NewRow());
                    SetDefaultsForNewEmployeePensionFund(ref drwEmployeePensionFund);
                }

                #endregion

                #region Update Or Create The Row

                // success is still true here, because nothing since its initialisation has changed
                // it.
                if (success == true)
                {


                    // Passing the open connection and transaction lets SaveRow's database work
                    // commit or roll back together with this method's decision.
                    success = objEmployeePensionFund.SaveRow(drwEmployeePensionFund, ref intCreateAction, ref rlsBLLMessage, ref objConnect, ref objTransaction);

                    if (success == true)
                    {
                        objTransaction.Commit();
                        success = true;
                    }
                    else
                    {
                        objTransaction.Rollback();
                        success = false;
                    }
                }

                // Reached only on the non-exception path, after commit or rollback.
                objConnect.Close();

                #endregion

            }
            catch (SqlException ex)
            {
                // objTransaction stays null if the failure happens before BeginTransaction, for
                // example when Open throws, so the guard avoids a NullReferenceException.
                if (objTransaction != null)
                    objTransaction.Rollback();
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                if (objTransaction != null)
                    objTransaction.Rollback();
                success = false;
                throw ex;
            }
            finally
            {
            }

            return success;
        }

        /// <summary>
        /// The try block is empty, so the row is left as NewRow made it and the method always
        /// returns true.
        /// </summary>
        public bool SetDefaultsForNewEmployeePensionFund(ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow rdrEmployeePensionFund)
        {
            bool success = true;

            try
            {

            }
            catch (SqlException ex)
            { throw ex; }
            catch (Exception ex)
            { throw ex; }

            return success;
        }


        /// <summary>
        /// Does the same marking as SetRecordAsSubmittedToPortal, but by key and through SaveRow
        /// without an outer transaction. A missing row returns false without adding any message.
        /// </summary>
        public bool SetPortalEmployeePensionFundAsSubmitted(Int32 vlngPK, Int64 vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable dtEmployeePensionFund = new Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drwEmployeePensionFund;
            Int32 intUID = 0;

            try
            {

                if (objEmployeePensionFund.GetEmployeePensionFundRow(vlngPK, ref dtEmployeePensionFund))
                {
                    drwEmployeePensionFund = (Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)(dtEmployeePensionFund.Rows[0]);

                    // The Int64 key is narrowed to Int32. In the default unchecked context, a
                    // value above 2,147,483,647 wraps around, so 2,147,483,648 would be stored as
                    // -2,147,483,648.
                    drwEmployeePensionFund.lngWPKEmployeePensionFund = (Int32)vlngWPK;
                    drwEmployeePensionFund.lngenmPortalRowStatus = (Int32)(GalneRen.Portal.Enums.PortalRowStatus.Sent);

                    // intUID receives SaveRow's by-ref output, which this method does not read
                    // afterwards.
                    success = objEmployeePensionFund.SaveRow(drwEmployeePensionFund, ref intUID, ref rlsBLLMessage);
                }
                else
                {
                    success = false;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return success;
        }



        /// <summary>
        /// Fills the table with portal view rows selected by the given status. A bare throw keeps
        /// the original stack trace, unlike the throw ex in the methods above.
        /// </summary>
        public bool GetPortalEmployeePensionFundRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool success = true;
            clsDALPortalEmployeePensionFund objDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                success = objDALPortalEmployeePensionFund.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException)
            {
                success = false;
                throw;
            }
            catch (Exception)
            {
                success = false;
                throw;
            }

            return success;
        }

        /// <summary>
        /// Same as the status-filtered read, but uses the data layer's parent-sent variant, whose
        /// extra condition lives in SelectRowsPendingUploadWhereParentSent.
        /// </summary>
        public bool GetPortalEmployeePensionFundRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool success = true;
            clsDALPortalEmployeePensionFund objDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                success = objDALPortalEmployeePensionFund.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException)
            {
                success = false;
                throw;
            }
            catch (Exception)
            {
                success = false;
                throw;
            }

            return success;
        }

        /// <summary>
        /// Status-filtered read narrowed to the employee key vlngFKEmployee. The return value and
        /// exceptions pass through as they do in the other readers.
        /// </summary>
        public bool GetPortalEmployeePensionFundRowsPendingUploadByEmployee(PortalRowStatus enmPortalRowStatus, Int32 vlngFKEmployee, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool success = true;
            clsDALPortalEmployeePensionFund objDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                success = objDALPortalEmployeePensionFund.SelectRowsPendingUploadByEmployee(enmPortalRowStatus, vlngFKEmployee, ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException)
            {
                success = false;
                throw;
            }
            catch (Exception)
            {
                success = false;
                throw;
            }

            return success;
        }

        /// <summary>
        /// Status-filtered read narrowed to the company key vlngFKCompany, with the same return and
        /// rethrow behaviour as the other pending-upload readers.
        /// </summary>
        public bool GetPortalEmployeePensionFundRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, Int32 vlngFKCompany, ref Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool success = true;
            clsDALPortalEmployeePensionFund objDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                success = objDALPortalEmployeePensionFund.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException)
            {
                success = false;
                throw;
            }
            catch (Exception)
            {
                success = false;
                throw;
            }

            return success;
        }
    }
}
