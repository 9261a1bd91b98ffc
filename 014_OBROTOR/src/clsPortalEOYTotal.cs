/*
 * Moves end-of-year total records between the local tables and a web portal. The read methods wrap
 * clsDALPortalEOYTotal queries that fill a caller-supplied portal view table, optionally filtered
 * by portal row status, by local company key or by web company key. ProcessEOYTotalResults walks
 * the results that come back from the portal. It records failures as critical messages. Otherwise
 * it writes the returned web key and status 1 onto the local row, or parks the result in a temp
 * table when no local row exists. SavePortalEOYTotal goes the other way, copying one portal row
 * into a local row inside a single SQL transaction.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using Datasets = DORVAVO.Datasets;
using BRASAVEL.Classes.WebAPI.Responses;
using GalneRen.Portal.Enums;

namespace BRASAVEL
{
    public class clsPortalEOYTotal
    {
        /// <summary>
        /// Fills the caller's table with the portal view row for the given key and passes back the
        /// data layer's flag. Any exception is rethrown, so false comes back only when the data
        /// layer itself returns it.
        /// </summary>
        public bool GetPortalEOYTotalRow(int vintPK, ref Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnRowsSelected = true;
            clsDALPortalEOYTotal objDALPortalEOYTotal = new clsDALPortalEOYTotal();

            try
            {
                blnRowsSelected = objDALPortalEOYTotal.SelectRow(vintPK, ref rdtPortalEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowsSelected;
        }

        /// <summary>
        /// Same pattern as GetPortalEOYTotalRow but with no key argument. The data layer decides
        /// which rows land in the table, and its flag is passed straight back.
        /// </summary>
        public bool GetPortalEOYTotalRows(ref Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnRowsSelected = true;
            clsDALPortalEOYTotal objDALPortalEOYTotal = new clsDALPortalEOYTotal();
            try
            {
                blnRowsSelected = objDALPortalEOYTotal.SelectRows(ref rdtPortalEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowsSelected;
        }
        /// <summary>
        /// Handles the portal's per-record results in list order. A null list is skipped and an
        /// empty one adds nothing. Each Failed result adds one Critical "Upload Error" message with
        /// the portal's text and leaves the local row alone. Every other status, not only a success
        /// value, goes to UpdateEOYTotalWPK, which may add its own messages to the same list.
        /// </summary>
        public void ProcessEOYTotalResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (clsResult objResult in lsResults)
                {

                    switch (objResult.enmStatus)
                    {
                        case RecordStatus.Failed:
                            lsBLLMessage.Add(new clsBLLMessage("Upload Error", "EOYTotal", objResult.strMessage, clsEnum.enmMessageType.Critical));
                            break;
                        default:
                            UpdateEOYTotalWPK(objResult, ref lsBLLMessage);
                            break;
                    }

                }

            }
        }

        //Accepted Row returned from Service Statement
        public bool UpdateEOYTotalWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            // Returns true only when a local row with the result's local ID is found and its
            // update succeeds. When the row is missing, the result is saved to the temp table
            // under "EOYTotal" and false is returned, whatever that save reports.
            bool blnUpdated = false;
            Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            Datasets.Standard.dstEOYTotal.tblEOYTotalRow drwEOYTotal = (Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.NewRow();
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            clsTempWPKUpdate objTempWPK = new clsTempWPKUpdate();
            
           // GetEOYTotalRow fills dtEOYTotal, and SetRecordAsSubmittedToPortal then reads it at
           // index 0. That method is reached only when the lookup reported a row.
           if (objEOYTotal.GetEOYTotalRow(objResult.intLocalID, ref dtEOYTotal))
            {
                blnUpdated = SetRecordAsSubmittedToPortal(objResult, dtEOYTotal, ref lsBLLMessage);
            }
            else { 
                //Save a temp record that we can update later. 
                objTempWPK.SaveToTempTableToProcessLater(objResult, "EOYTotal", ref lsBLLMessage);
            }


            return blnUpdated;
        }

        /// <summary>
        /// Stamps the first row of an already-filled table with the portal's web key and status 1,
        /// then saves it through clsEOYTotal.UpdateRow and returns that result. The table must hold
        /// at least one row or the index read throws.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal, ref List<clsBLLMessage> lsBLLMessage)
        {
            Datasets.Standard.dstEOYTotal.tblEOYTotalRow drwEOYTotal = (Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.NewRow();
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            drwEOYTotal = dtEOYTotal[0];
            drwEOYTotal.lngWPKEOYTotal = (int)objResult.intWPK;
            // This is the same status value and key write that SetPortalEOYTotalAsSubmitted makes,
            // so both paths leave the local row in the same state.
            drwEOYTotal.lngenmPortalRowStatus = 1;
            
            return objEOYTotal.UpdateRow(drwEOYTotal, ref lsBLLMessage);
        }

        /// <summary>
        /// Fills the table with portal view rows for the given portal status, as selected by the
        /// data layer. These readers rethrow with a bare throw, which keeps the original exception
        /// and its stack trace.
        /// </summary>
        public bool GetPortalEOYTotalRowsPendingUpload(PortalRowStatus enmPortalRowStatus,
                                                        ref Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtEOYTotal)
        {
            bool blnRowSelected = true;
            clsDALPortalEOYTotal objDALPortalEOYTotal = new clsDALPortalEOYTotal();
            try
            {
                blnRowSelected = objDALPortalEOYTotal.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            catch (Exception exc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            return blnRowSelected;
        }

        /// <summary>
        /// Same as GetPortalEOYTotalRowsPendingUpload with the same status argument, but the
        /// selection is done by SelectRowsPendingUploadWhereParentSent.
        /// </summary>
        public bool GetPortalEOYTotalRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus,ref Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtEOYTotal)
        {
            bool blnRowSelected = true;
            clsDALPortalEOYTotal objDALPortalEOYTotal = new clsDALPortalEOYTotal();
            try
            {
                blnRowSelected = objDALPortalEOYTotal.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            catch (Exception exc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            return blnRowSelected;
        }

        /// <summary>
        /// Narrows the pending-status query to one company, given by its local key.
        /// </summary>
        public bool GetPortalEOYTotalRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany,
                                                        ref Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtEOYTotal)
        {
            bool blnRowSelected = true;
            clsDALPortalEOYTotal objDALPortalEOYTotal = new clsDALPortalEOYTotal();
            try
            {
                blnRowSelected = objDALPortalEOYTotal.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            catch (Exception exc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            return blnRowSelected;
        }

        /// <summary>
        /// Copies portal fields onto a local row, and only the company key is copied here. A DBNull
        /// company becomes 0, because reading a null column through a typed row's property throws.
        /// Both rows are passed by ref, but only rdrEOYTotal is written.
        /// </summary>
        public bool TransferPortalEOYTotalToEOYTotal(ref Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalRow rdrEOYTotalPortal, ref Datasets.Standard.dstEOYTotal.tblEOYTotalRow rdrEOYTotal)
        {
            bool blnTransferred = true;
            try
            {
                if (rdrEOYTotalPortal.IsNull("lngFKCompany"))
                {
                    rdrEOYTotal.lngFKCompany = 0;
                }
                else
                {
                    rdrEOYTotal.lngFKCompany = rdrEOYTotalPortal.lngFKCompany;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnTransferred = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnTransferred = false;
                throw exc;
            }
            return blnTransferred;
        }

        /// <summary>
        /// Writes one portal row into the local table and returns true only after the commit. If
        /// lngPKEOYTotal is above zero, that existing local row is updated. If it is zero or less,
        /// a new row with defaults is created. Messages from the key check and from SaveRow are
        /// added to rlsBLLMessage.
        /// </summary>
        public bool SavePortalEOYTotal(Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalRow vdrPortalEOYTotal, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSaved = true;
            clsDALEOYTotal objDALEOYTotals = new clsDALEOYTotal();
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            clsConnection objConnection = new clsConnection();

            Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            Datasets.Standard.dstEOYTotal.tblEOYTotalRow drwEOYTotal;

            //Use a transaction on this, to make sure we roll back when there is an error

            string strConnection = "";
            // Declared outside the try so the catch blocks can roll back a transaction that was
            // already begun.
            System.Data.SqlClient.SqlTransaction trn = null;
            int intRowAffected = 0;
            int intPKEOYTotal = 0;

            try
            {
                objConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = cnn.CreateCommand();
                // The connection must be open before BeginTransaction. SaveRow later receives both
                // the connection and the transaction, so its write joins this transaction.
                cnn.Open();

                trn = cnn.BeginTransaction();
                cmd.Transaction = trn;

                //Check if the Row already exists ...

                if (vdrPortalEOYTotal.lngPKEOYTotal > 0)
                {
                    intPKEOYTotal = vdrPortalEOYTotal.lngPKEOYTotal;
                    // If no local row exists for the key, Rows[0] below throws
                    // IndexOutOfRangeException. The general catch turns that into a rollback and a
                    // rethrow.
                    objEOYTotal.GetEOYTotalRow(intPKEOYTotal, ref dtEOYTotal);

                    //Get the Existing Row
                    drwEOYTotal = (Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.Rows[0];
                    // A stored web key of zero or less counts as not yet linked and passes.
                    // Example: portal key 42 with stored web key 17 adds the Critical mismatch
                    // message and skips the save. Stored 0 or 42 goes on to the transfer.
                    if (drwEOYTotal.lngWPKEOYTotal != vdrPortalEOYTotal.lngPKEOYTotal && drwEOYTotal.lngWPKEOYTotal > 0)
                    {
                        //there is an error - the wpk of the row in work does not match
                        //the wfk of the row in portal! 

                        rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal EOYTotal Keys do not match. ", clsEnum.enmMessageType.Critical));
                        blnSaved = false;

                    }
                    else
                    {
                        blnSaved = TransferPortalEOYTotalToEOYTotal(ref vdrPortalEOYTotal, ref drwEOYTotal);
                    }
                }
                else
                {
                    // NewRow gives a detached row. Defaults are applied before the transfer, so
                    // portal values overwrite any default for the same column.
                    drwEOYTotal = (Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.NewRow();
                    SetDefaultsForNewEOYTotal(ref drwEOYTotal);
                    blnSaved = TransferPortalEOYTotalToEOYTotal(ref vdrPortalEOYTotal, ref drwEOYTotal);
                }

                //Save the Values
                if (blnSaved)
                {
                    // Commits only when SaveRow succeeds on this connection and transaction, and
                    // rolls back otherwise, so a failed save leaves no partial change.
                    if (objEOYTotal.SaveRow(drwEOYTotal, ref intRowAffected, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        trn.Commit();
                        blnSaved = true;
                    }
                    else
                    {
                        trn.Rollback();
                        blnSaved = false;
                    }
                }

                // On the key-mismatch path neither commit nor rollback has run. Closing the
                // connection rolls back the still-open transaction.
                cnn.Close();
            } 
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // trn is still null when the failure came before BeginTransaction, such as while
                // reading the connection string or opening the connection, so there is nothing to
                // roll back.
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnSaved = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnSaved = false;
                throw exc;
            } finally
            {

            }

            return blnSaved;
        }

        /// <summary>
        /// SavePortalEOYTotal calls this for new rows before the portal values are copied in. With
        /// the body as shown, the row is left unchanged and true is returned.
        /// </summary>
        public bool SetDefaultsForNewEOYTotal(ref Datasets.Standard.dstEOYTotal.tblEOYTotalRow rdrEOYTotal)
        {
            bool blnDefaulted = true;

            try
            {
                //put any new default settings for this record here. 

            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnDefaulted = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnDefaulted = false;
                throw exc;
            }
            return blnDefaulted;
        }

        /// <summary>
        /// Set Portal EOYTotal as Submitted
        /// </summary>
        /// <param name="vlngPK">Local PK</param>
        /// <param name="vlngWPK">Web PK</param>
        /// <param name="rlsBLLMessage">List of BLL messages</param>
        /// <returns></returns>
        public bool SetPortalEOYTotalAsSubmitted(int vlngPK, Int64 vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Looks up the local row by its key and stamps it with the portal's web key and status
            // 1. Returns false, with no message, when the lookup finds nothing; otherwise it
            // returns the result of UpdateRow.
            bool blnSubmitted = true;
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal =
                new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            Datasets.Standard.dstEOYTotal.tblEOYTotalRow drwEOYTotal;
            int intRowsAffected = 0;

            try
            {
                if (objEOYTotal.GetEOYTotalRow(vlngPK, ref dtEOYTotal))
                {
                    drwEOYTotal = (Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.Rows[0];
                    // The Int64 web key is narrowed to int. In the default unchecked context, a
                    // key above 2,147,483,647 wraps instead of throwing.
                    drwEOYTotal.lngWPKEOYTotal = (int)vlngWPK;
                    drwEOYTotal.lngenmPortalRowStatus = 1;
                    blnSubmitted = objEOYTotal.UpdateRow(drwEOYTotal, ref rlsBLLMessage);
                }
                else
                {
                    blnSubmitted = false;
                }



            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnSubmitted;
        }

        /// <summary>
        /// Like GetPortalEOYTotalRowsPendingUploadByCompany, but keyed by the portal's Int64
        /// company key instead of the local one.
        /// </summary>
        public bool GetPortalEOYTotalsRowsPendingUploadByWFKCompany(PortalRowStatus enmPortalRowStatus, Int64 vlngWFKCompany,
                                                                ref Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotals)
        {
            bool blnRowSelected = true;
            clsDALPortalEOYTotal objDALPortalEOYTotals = new clsDALPortalEOYTotal();
            try
            {
                blnRowSelected = objDALPortalEOYTotals.SelectRowsPendingUploadByWFKPortalCompany(enmPortalRowStatus, vlngWFKCompany, ref rdtPortalEOYTotals);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            catch (Exception exc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw;
            }
            return blnRowSelected;
        }
    }
}
