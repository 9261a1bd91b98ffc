/*
 * Moves beneficiary records between the portal and the local beneficiary table. Upload results
 * enter through ProcessBeneficiaryResults. Errors become critical messages, and accepted results
 * stamp the local row with the portal key and Submitted status, or are parked in a temporary table
 * when the local row can't be loaded. In the other direction, SavePortalBeneficiary copies a
 * portal view row onto an existing or new local row and saves it inside a transaction it opens
 * itself. The remaining methods read portal view rows or mark a row as submitted without a caller
 * transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using DraleRix;
using DraleRix.Portal;
using DraleRix.Portal.Enums;
using OBROTOR.Classes.WebAPI.Responses;

namespace OBROTOR
{
    public class clsPortalBeneficiary
    {
        /// <summary>
        /// Handles each result in list order. A null list is skipped, but lsBLLMessage must not be
        /// null once any result needs a message, because Add is called on it directly.
        /// </summary>
        public void ProcessBeneficiaryResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (clsResult result in lsResults)
                {
                    // Only RecordStatus.Error counts as failure. Every other status is treated as
                    // accepted and goes on to key stamping.
                    if (result.enmStatus == RecordStatus.Error)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Beneficiary", result.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        // The boolean is not checked here, so a parked or failed update adds no
                        // message beyond what the called methods add.
                        UpdateBeneficiaryWPK(result, ref lsBLLMessage);
                    }
                }
            }
        }

        /// <summary>
        /// Looks up the local row by the result's intLocalID. Returns false when the result is
        /// parked, because blnReturn starts false and only the found path assigns it.
        /// </summary>
        public bool UpdateBeneficiaryWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnReturn = false;

            dstBeneficiary.tblBeneficiaryDataTable dtBeneficary = new dstBeneficiary.tblBeneficiaryDataTable();
            clsBeneficiary objBeneficiary = new clsBeneficiary();
            clsTempWPKUpdate objTempWPKUpdate = new clsTempWPKUpdate();
            if (objBeneficiary.GetBeneficiaryRow(objResult.intLocalID, ref dtBeneficary))
            {
                blnReturn = SetRecordAsSubmittedToPortal(objResult, dtBeneficary, ref lsBLLMessage);
            }
            else
            {
                // Keeps the result, tagged "Beneficiary", for later processing instead of dropping
                // it when no local row was loaded.
                objTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "Beneficiary", ref lsBLLMessage);
            }
            return blnReturn;
        }

        /// <summary>
        /// Stamps the first loaded row with the portal key and Submitted status, then saves it
        /// through clsBeneficiary.UpdateRow, which validates and reports through lsBLLMessage.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstBeneficiary.tblBeneficiaryRow drNew = (dstBeneficiary.tblBeneficiaryRow)dtBeneficiary.NewRow();
            clsBeneficiary objBeneficiary = new clsBeneficiary();

            // Position 0 needs at least one row in the table, and an empty table throws here. The
            // loaded row is edited in place.
            drNew = (dstBeneficiary.tblBeneficiaryRow)dtBeneficiary[0];
            drNew.lngWPKBeneficiary = objResult.intWPK;
            drNew.lngenmPortalRowStatus = (long)PortalRowStatus.Submitted;

            return objBeneficiary.UpdateRow(drNew, ref lsBLLMessage);
        }

        /// <summary>
        /// Copies each listed portal column onto the local row and replaces database nulls with
        /// defaults: false for flags, empty string for text, 0 for the portal key. For example, a
        /// portal row with a null strEmail and a set strPostcode gives an empty local strEmail and
        /// the copied postcode. Unlisted columns, such as the local key and status, keep their
        /// values. Returns true unless an exception is thrown.
        /// </summary>
        public bool TransferPortalBeneficiaryToBeneficiary(ref dstxPortalBeneficiary.vwPortalBeneficiaryRow rdrBeneficiaryPortal, ref dstBeneficiary.tblBeneficiaryRow rdrBeneficiary)
        {
            bool blnReturn = true;

            try
            {
                // Each column is checked with IsNull before it is read, because a typed-dataset
                // accessor throws StrongTypingException on a null value.
                if (rdrBeneficiaryPortal.IsNull("blnPensions"))
                {
                    rdrBeneficiary.blnPensions = false;
                }
                else
                {
                    rdrBeneficiary.blnPensions = rdrBeneficiaryPortal.blnPensions;
                }

                if (rdrBeneficiaryPortal.IsNull("strBeneficiary"))
                {
                    rdrBeneficiary.strBeneficiary = "";
                }
                else
                {
                    rdrBeneficiary.strBeneficiary = rdrBeneficiaryPortal.strBeneficiary;
                }

                if (rdrBeneficiaryPortal.IsNull("strAddress1"))
                {
                    rdrBeneficiary.strAddress1 = "";
                }
                else
                {
                    rdrBeneficiary.strAddress1 = rdrBeneficiaryPortal.strAddress1;
                }

                if (rdrBeneficiaryPortal.IsNull("strAddress2"))
                {
                    rdrBeneficiary.strAddress2 = "";
                }
                else
                {
                    rdrBeneficiary.strAddress2 = rdrBeneficiaryPortal.strAddress2;
                }

                if (rdrBeneficiaryPortal.IsNull("strAddress3"))
                {
                    rdrBeneficiary.strAddress3 = "";
                }
                else
                {
                    rdrBeneficiary.strAddress3 = rdrBeneficiaryPortal.strAddress3;
                }

                if (rdrBeneficiaryPortal.IsNull("strAddress4"))
                {
                    rdrBeneficiary.strAddress4 = "";
                }
                else
                {
                    rdrBeneficiary.strAddress4 = rdrBeneficiaryPortal.strAddress4;
                }

                if (rdrBeneficiaryPortal.IsNull("strPostcode"))
                {
                    rdrBeneficiary.strPostcode = "";
                }
                else
                {
                    rdrBeneficiary.strPostcode = rdrBeneficiaryPortal.strPostcode;
                }

                if (rdrBeneficiaryPortal.IsNull("strPhoneNumber"))
                {
                    rdrBeneficiary.strPhoneNumber = "";
                }
                else
                {
                    rdrBeneficiary.strPhoneNumber = rdrBeneficiaryPortal.strPhoneNumber;
                }

                if (rdrBeneficiaryPortal.IsNull("strEmail"))
                {
                    rdrBeneficiary.strEmail = "";
                }
                else
                {
                    rdrBeneficiary.strEmail = rdrBeneficiaryPortal.strEmail;
                }

                if (rdrBeneficiaryPortal.IsNull("blnDefaultRecord"))
                {
                    rdrBeneficiary.blnDefaultRecord = false;
                }
                else
                {
                    rdrBeneficiary.blnDefaultRecord = rdrBeneficiaryPortal.blnDefaultRecord;
                }

                if (rdrBeneficiaryPortal.IsNull("strNOWScheme"))
                {
                    rdrBeneficiary.strNOWScheme = "";
                }
                else
                {
                    rdrBeneficiary.strNOWScheme = rdrBeneficiaryPortal.strNOWScheme;
                }

                if (rdrBeneficiaryPortal.IsNull("strNOWSchemeCategory"))
                {
                    rdrBeneficiary.strNOWSchemeCategory = "";
                }
                else
                {
                    rdrBeneficiary.strNOWSchemeCategory = rdrBeneficiaryPortal.strNOWSchemeCategory;
                }

                if (rdrBeneficiaryPortal.IsNull("strNOWPayPointCode"))
                {
                    rdrBeneficiary.strNOWPayPointCode = "";
                }
                else
                {
                    rdrBeneficiary.strNOWPayPointCode = rdrBeneficiaryPortal.strNOWPayPointCode;
                }

                if (rdrBeneficiaryPortal.IsNull("strNOWEmployerIdentifier"))
                {
                    rdrBeneficiary.strNOWEmployerIdentifier = "";
                }
                else
                {
                    rdrBeneficiary.strNOWEmployerIdentifier = rdrBeneficiaryPortal.strNOWEmployerIdentifier;
                }

                if (rdrBeneficiaryPortal.IsNull("strNOWSchemeIndicator"))
                {
                    rdrBeneficiary.strNOWSchemeIndicator = "";
                }
                else
                {
                    rdrBeneficiary.strNOWSchemeIndicator = rdrBeneficiaryPortal.strNOWSchemeIndicator;
                }

                if (rdrBeneficiaryPortal.IsNull("strNESTEmployerRef"))
                {
                    rdrBeneficiary.strNESTEmployerRef = "";
                }
                else
                {
                    rdrBeneficiary.strNESTEmployerRef = rdrBeneficiaryPortal.strNESTEmployerRef;
                }

                // A null portal key becomes 0 on the local row. Otherwise the value is cast to
                // long.
                if (rdrBeneficiaryPortal.IsNull("lngWPKBeneficiary"))
                {
                    rdrBeneficiary.lngWPKBeneficiary = 0;
                }
                else
                {
                    rdrBeneficiary.lngWPKBeneficiary = (long)rdrBeneficiaryPortal.lngWPKBeneficiary;
                }
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }




        /// <summary>
        /// Writes one portal view row into the local beneficiary table. Commits when
        /// clsBeneficiary.SaveRow succeeds, and rolls back when it fails or anything throws.
        /// </summary>
        public bool SavePortalBeneficiary(dstxPortalBeneficiary.vwPortalBeneficiaryRow vdrPortalBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALBeneficiary objDALBeneficiary = new clsDALBeneficiary();
            clsBeneficiary objBeneficiary = new clsBeneficiary();

            clsConnection objConnection = new clsConnection();
            String strConnection = "";

            dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();

            dstBeneficiary.tblBeneficiaryRow drBeneficiary;

            SqlTransaction trn = null;

            try
            {

                // The connection is opened before BeginTransaction, which needs an open
                // connection.
                objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = cnn.CreateCommand();

                cnn.Open();
                trn = cnn.BeginTransaction();

                cmd.Transaction = trn;

                int intRow = 0;

                int intPKBeneficiary = 0;

                // For example, lngWPKBeneficiary 15 with lngPKBeneficiary 7 reloads local row 7
                // and overwrites it. A value of 0 or below builds a detached new row instead.
                if (vdrPortalBeneficiary.lngWPKBeneficiary > 0)
                {
                    intPKBeneficiary = vdrPortalBeneficiary.lngPKBeneficiary;

                    // The boolean from GetBeneficiaryRow is not checked. If no row was loaded,
                    // Rows[0] throws and the catch rolls back.
                    objBeneficiary.GetBeneficiaryRow(intPKBeneficiary, ref dtBeneficiary);

                    drBeneficiary = (dstBeneficiary.tblBeneficiaryRow)dtBeneficiary.Rows[0];

                    blnReturn = TransferPortalBeneficiaryToBeneficiary(ref vdrPortalBeneficiary, ref drBeneficiary);
                }
                else
                {
                    //No local copy
                    //Not exists on portal
                    drBeneficiary = (dstBeneficiary.tblBeneficiaryRow)dtBeneficiary.NewRow();

                    // Runs before the transfer, so copied portal values replace any defaults set
                    // here.
                    SetDefaultsForNewBeneficiary(ref drBeneficiary);
                    blnReturn = TransferPortalBeneficiaryToBeneficiary(ref vdrPortalBeneficiary, ref drBeneficiary);
                }

                if (blnReturn)
                {
                    // Saves on the same connection and transaction, so commit or rollback below
                    // covers the write. intRow receives any new key but is not read afterwards.
                    if (objBeneficiary.SaveRow(drBeneficiary, ref intRow, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        trn.Commit();
                        blnReturn = true;
                    }
                    else
                    {
                        trn.Rollback();
                        blnReturn = false;
                    }
                }

                cnn.Close();
            }
            catch (SqlException objSQLException)
            {
                // trn is declared outside the try so a failure after BeginTransaction can still
                // roll back. A failure before that, such as in Open, leaves trn null and skips the
                // rollback.
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw objException;
            }
            finally
            {
            }
            return blnReturn;
        }

        /// <summary>
        /// The try block is empty, so the row keeps whatever NewRow gave it and the method returns
        /// true.
        /// </summary>
        public bool SetDefaultsForNewBeneficiary(ref dstBeneficiary.tblBeneficiaryRow rdrBeneficiary)
        {
            bool blnReturn = true;

            try
            {
            }
            catch (SqlException objSQLException)
            {
                throw objSQLException;
            }
            catch (Exception objException)
            {
                throw objException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Marks a local row as submitted using a key pair, saved through SaveRow with no caller
        /// transaction. When GetBeneficiaryRow returns false, nothing is saved and false is
        /// returned.
        /// </summary>
        public bool SetPortalBeneficiaryAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsBeneficiary objBeneficiary = new clsBeneficiary();
            dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();
            dstBeneficiary.tblBeneficiaryRow drBeneficiary;

            int intRow = 0;

            try
            {
                if (objBeneficiary.GetBeneficiaryRow(vlngPK, ref dtBeneficiary))
                {
                    drBeneficiary = (dstBeneficiary.tblBeneficiaryRow)dtBeneficiary.Rows[0];

                    drBeneficiary.lngWPKBeneficiary = vlngWPK;
                    drBeneficiary.lngenmPortalRowStatus = (long)PortalRowStatus.Submitted;

                    // intRow would receive a key only if SaveRow inserts, and it is discarded.
                    blnReturn = objBeneficiary.SaveRow(drBeneficiary, ref intRow, ref rlsBLLMessage);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception objException)
            {
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Passes the status filter straight to SelectRowsPendingUpload and fills
        /// rdtPortalBeneficiary. The bare throw keeps the exception's original stack trace.
        /// </summary>
        public bool GetPortalBeneficiaryRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnReturn = true;

            clsDALPortalBeneficiary objDALPortalBeneficiary = new clsDALPortalBeneficiary();

            try
            {
                blnReturn = objDALPortalBeneficiary.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalBeneficiary);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the portal view row for vintPK into rdtPortalBeneficiary and returns what
        /// SelectRow reports.
        /// </summary>
        public bool GetPortalBeneficiaryRow(int vintPK, ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnReturn = true;

            clsDALPortalBeneficiary objDALPortalBeneficiary = new clsDALPortalBeneficiary();

            try
            {
                blnReturn = objDALPortalBeneficiary.SelectRow(vintPK, ref rdtPortalBeneficiary);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPortalBeneficiary with every portal view row that SelectRows returns.
        /// </summary>
        public bool GetPortalBeneficiaryRows(ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnReturn = true;

            clsDALPortalBeneficiary objDALPortalBeneficiary = new clsDALPortalBeneficiary();

            try
            {
                blnReturn = objDALPortalBeneficiary.SelectRows(ref rdtPortalBeneficiary);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }
    }
}
