/*
 * Moves beneficiary records between the portal view and the local beneficiary table, in both
 * directions. Upload results from the web API enter through ProcessBeneficiaryResults. It reports
 * Failed results as Critical messages and hands every other result to UpdateBeneficiaryWPK. That
 * method looks up the local row by its local ID, then either stamps it with the portal key and
 * status 1 or parks the result in the temp table. Downloads go the other way:
 * SavePortalBeneficiary picks an existing or new local row, copies the portal fields in with
 * TransferPortalBeneficiaryToBeneficiary, and saves it inside a SQL transaction it opens itself.
 * The read methods pass DAL results through and let exceptions reach the caller.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields; each method creates the DAL and business objects it needs, so nothing
    /// carries over between calls.
    /// </summary>
    public class clsPortalBeneficiary 
    {
        #region "Default"

        /// <summary>
        /// Fills rdtPortalBeneficiary with the portal view row whose key is vintPK and returns the
        /// DAL's result; any exception reaches the caller, so false can only come from SelectRow
        /// itself.
        /// </summary>
        public bool GetPortalBeneficiaryRow(int vintPK, ref DORVAVO.Datasets.Extended.dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnReturn = true;
            DORVAVO.clsDALPortalBeneficiary clsDAL = new DORVAVO.clsDALPortalBeneficiary();

            try
            {
                blnReturn = clsDAL.SelectRow(vintPK, ref rdtPortalBeneficiary);
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Same as GetPortalBeneficiaryRow, but asks the DAL for every row of the portal view
        /// rather than one key.
        /// </summary>
        public bool GetPortalBeneficiaryRows(ref DORVAVO.Datasets.Extended.dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnReturn = true;
            DORVAVO.clsDALPortalBeneficiary clsDAL = new DORVAVO.clsDALPortalBeneficiary();

            try
            {
                blnReturn = clsDAL.SelectRows(ref rdtPortalBeneficiary);
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }

        #endregion
          
        /// <summary>
        /// A null list does nothing. Results are handled one at a time in list order; a Failed
        /// result only adds a message and the loop goes on, but an exception from
        /// UpdateBeneficiaryWPK ends the loop and reaches the caller.
        /// </summary>
        public void ProcessBeneficiaryResults(List<Classes.WebAPI.Responses.clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            //Loop through the results and update the relevant WPKs, reporting any records blocked by the portal
            if (lsResults != null)
            {
                foreach (Classes.WebAPI.Responses.clsResult objResult in lsResults)
                {
                    // Only Failed is reported here; every other status counts as processed and
                    // goes on to the key update.
                    if (objResult.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed) //Block Processing Record 
                    {
                        //' SEND WARNING MESSAGE TO UI SAYING WHAT DIDN'T WORK
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Beneficiary", objResult.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        // The bool it returns is not used here, so this branch reports back only
                        // through lsBLLMessage or an exception.
                        UpdateBeneficiaryWPK(objResult, ref lsBLLMessage);
                    }
                }
            }                       
        }

        public bool UpdateBeneficiaryWPK(Classes.WebAPI.Responses.clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            //This method updates the WPK of a record created on the Desktop QTAC database which has
            //been successfully processed on to the Portal database.
            bool blnReturn = false;
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary = new DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable();
            BRASAVEL.clsBeneficiary clsBeneficiary = new BRASAVEL.clsBeneficiary();
            BRASAVEL.clsTempWPKUpdate clsTemp = new BRASAVEL.clsTempWPKUpdate();
            
            // intLocalID is the key of the row on the local database, and GetBeneficiaryRow's
            // result decides between stamping that row and saving the result for later.
            if (clsBeneficiary.GetBeneficiaryRow(objResult.intLocalID, ref dtBeneficiary))
            {
                blnReturn = SetRecordAsSubmittedToPortal( objResult, dtBeneficiary, ref lsBLLMessage );
            }
            else
            {
                //Record doesn't exist on Desktop DB add to record for them to process
                clsTemp.SaveToTempTableToProcessLater ( objResult, "Beneficiary", ref lsBLLMessage);
            } 
         

            // Stays false when the result went to the temp table, so false means the row was not
            // found locally or the update returned false, not necessarily an error.
            return blnReturn;

        }
        /// <summary>
        /// Reads the row at index 0 of dtBeneficiary, so it relies on being called only after
        /// GetBeneficiaryRow returned true for that table.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal( Classes.WebAPI.Responses.clsResult objResult, DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary, ref List<clsBLLMessage> lsBLLMessage )
        {
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow drBeneficiary = dtBeneficiary.NewtblBeneficiaryRow();
            BRASAVEL.clsBeneficiary clsBeneficiary = new BRASAVEL.clsBeneficiary();
            //Type Sensitive Assignment
            drBeneficiary = dtBeneficiary[0];
            // Convert.ToInt32 throws OverflowException if the portal key does not fit in an int.
            drBeneficiary.lngWPKBeneficiary = Convert.ToInt32(objResult.intWPK);
            // Status 1 is the same value SetPortalBeneficiaryAsSubmitted writes.
            drBeneficiary.lngenmPortalRowStatus = 1;

            // A type below 1 becomes 1, so 0 or -1 is saved as 1, while a type of 3 stays 3.
            if (drBeneficiary.lngFKBeneficiaryType < 1)
            {
                drBeneficiary.lngFKBeneficiaryType = 1;
            }
            
            // The changed row and the message list go to UpdateRow, and its result becomes this
            // method's result.
            return clsBeneficiary.UpdateRow(drBeneficiary, ref lsBLLMessage);
        }
        /// <summary>
        /// Copies portal fields into rdrBeneficiary, field by field. Each check looks at the portal
        /// row: if the portal column is null, the target gets false, an empty string or 0;
        /// otherwise it gets the portal value.
        /// </summary>
        public bool TransferPortalBeneficiaryToBeneficiary ( ref DORVAVO.Datasets.Extended.dstxPortalBeneficiary.vwPortalBeneficiaryRow rdrBeneficiaryPortal, ref DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow rdrBeneficiary )
        {
            bool blnReturn = true;

            try
            {
              

                    // The IsNull check must come before each typed read, because a typed DataSet
                    // property throws when its column holds DBNull.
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
                        rdrBeneficiary.strBeneficiary = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strBeneficiary = rdrBeneficiaryPortal.strBeneficiary;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strAddress1"))
                    {
                        rdrBeneficiary.strAddress1 = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strAddress1 = rdrBeneficiaryPortal.strAddress1;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strAddress2"))
                    {
                        rdrBeneficiary.strAddress2 = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strAddress2 = rdrBeneficiaryPortal.strAddress2;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strAddress3"))
                    {
                        rdrBeneficiary.strAddress3 = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strAddress3 = rdrBeneficiaryPortal.strAddress3;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strAddress4"))
                    {
                        rdrBeneficiary.strAddress4 = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strAddress4 = rdrBeneficiaryPortal.strAddress4;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strPostcode"))
                    {
                        rdrBeneficiary.strPostcode = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strPostcode = rdrBeneficiaryPortal.strPostcode;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strPhoneNumber"))
                    {
                        rdrBeneficiary.strPhoneNumber = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strPhoneNumber = rdrBeneficiaryPortal.strPhoneNumber;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strEmail"))
                    {
                        rdrBeneficiary.strEmail = string.Empty;
                    }
                    else
                    {

                        rdrBeneficiary.strEmail = rdrBeneficiaryPortal.strEmail;
                    }

                    // A null blnDefaultRecord becomes false rather than being left as it was on
                    // the target row.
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
                        rdrBeneficiary.strNOWScheme = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strNOWScheme = rdrBeneficiaryPortal.strNOWScheme;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strNOWSchemeCategory"))
                    {
                        rdrBeneficiary.strNOWSchemeCategory = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strNOWSchemeCategory = rdrBeneficiaryPortal.strNOWSchemeCategory;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strNOWPayPointCode"))
                    {
                        rdrBeneficiary.strNOWPayPointCode = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strNOWPayPointCode = rdrBeneficiaryPortal.strNOWPayPointCode;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strNOWEmployerIdentifier"))
                    {
                        rdrBeneficiary.strNOWEmployerIdentifier = string.Empty;
                    }
                    else
                    {

                        rdrBeneficiary.strNOWEmployerIdentifier = rdrBeneficiaryPortal.strNOWEmployerIdentifier;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strNOWSchemeIndicator"))
                    {
                        rdrBeneficiary.strNOWSchemeIndicator = string.Empty;
                    }
                    else
                    {

                        rdrBeneficiary.strNOWSchemeIndicator = rdrBeneficiaryPortal.strNOWSchemeIndicator;
                    }

                    if (rdrBeneficiaryPortal.IsNull("strNESTEmployerRef"))
                    {
                        rdrBeneficiary.strNESTEmployerRef = string.Empty;

                    }
                    else
                    {

                        rdrBeneficiary.strNESTEmployerRef = rdrBeneficiaryPortal.strNESTEmployerRef;
                    }

                    // The portal key is the only key copied: the local primary key,
                    // lngFKBeneficiaryType and lngenmPortalRowStatus are never assigned here, so
                    // an existing row keeps its values and a new row keeps those it was created
                    // with.
                    if (rdrBeneficiaryPortal.IsNull("lngWPKBeneficiary"))
                    {
                        rdrBeneficiary.lngWPKBeneficiary = 0;
                    }
                    else
                    {

                        rdrBeneficiary.lngWPKBeneficiary = (int)rdrBeneficiaryPortal.lngWPKBeneficiary;
                    }

                   
                
            }


            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            // True whenever no exception was thrown, since no branch above sets it to false
            // without then rethrowing.
            return blnReturn;
        }
        /// <summary>
        /// Writes one portal row to the local table through a connection and transaction opened
        /// here, so the save commits or rolls back as one unit.
        /// </summary>
        public bool SavePortalBeneficiary(DORVAVO.Datasets.Extended.dstxPortalBeneficiary.vwPortalBeneficiaryRow vdrPortalBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            DORVAVO.clsDALBeneficiary clsDAL = new DORVAVO.clsDALBeneficiary();
            BRASAVEL.clsBeneficiary clsBeneficiary = new BRASAVEL.clsBeneficiary();
            BRASAVEL.clsConnection clsConnection = new BRASAVEL.clsConnection();
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable dt = new DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable();
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow drBeneficiary;

            string strConn = "";
            SqlTransaction trn = null;
            int intNewPK = 0;
            int intID = 0;

            try
            {
                // strConn is filled by ref before the connection is built; cnn and trn are later
                // passed to SaveRow so its write joins this transaction.
                clsConnection.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmm = cnn.CreateCommand();

                cnn.Open();
                trn = cnn.BeginTransaction();
                cmm.Transaction = trn;

                // A positive portal key marks a record that already exists locally. For example,
                // WPK 57 with lngPKBeneficiary 12 loads local row 12 and overwrites its fields,
                // while WPK 0 builds a new row.
                if (vdrPortalBeneficiary.lngWPKBeneficiary > 0)
                {
                    intID = vdrPortalBeneficiary.lngPKBeneficiary;

                    clsBeneficiary.GetBeneficiaryRow(intID, ref dt);
                    // If the lookup filled no rows, Rows[0] throws, and the catch below rolls back
                    // and rethrows.
                    drBeneficiary = (DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow)dt.Rows[0];
                    blnReturn = TransferPortalBeneficiaryToBeneficiary(ref vdrPortalBeneficiary, ref drBeneficiary);

                }
                else
                {
                    // The new row takes dt's schema and column defaults;
                    // SetDefaultsForNewBeneficiary runs before the copy so the portal values are
                    // applied last.
                    drBeneficiary = (DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow)dt.NewtblBeneficiaryRow();
                    SetDefaultsForNewBeneficiary(ref drBeneficiary);
                    blnReturn = TransferPortalBeneficiaryToBeneficiary(ref vdrPortalBeneficiary, ref drBeneficiary);
                }

                // SaveRow runs only when the copy returned true.
                if (blnReturn)
                {
                    // intNewPK receives the key of an inserted row but is not returned to the
                    // caller.
                    if (clsBeneficiary.SaveRow(drBeneficiary, ref intNewPK, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        // Commits only after SaveRow reports success; a false result rolls back so
                        // none of this save remains.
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
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                // trn is null when the failure came before BeginTransaction, for example while
                // opening the connection, so there is nothing to roll back.
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw Exc;
            }
            finally
            {

            }

            return blnReturn;
        }

        /// <summary>
        /// Called on a freshly created row before the portal fields are copied in; returns true and
        /// leaves the row unchanged.
        /// </summary>
        public bool SetDefaultsForNewBeneficiary(
        ref DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow rdrBeneficiary )
        {
            bool blnReturn = true;

            return blnReturn;
        }
        /// <summary>
        /// Stamps the local row with key vlngPK with portal key vlngWPK and status 1, saving it
        /// through clsBeneficiary.SaveRow. Returns false and changes nothing when no row is found.
        /// </summary>
        public bool SetPortalBeneficiaryAsSubmitted( int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage )
        {
            bool blnReturn = true;
            BRASAVEL.clsBeneficiary clsBeneficiary = new BRASAVEL.clsBeneficiary();
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable dt = new DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable();
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow dr;

            int intNewPk = 0;

            try
            {
                if ( clsBeneficiary.GetBeneficiaryRow( vlngPK, ref dt ) )
                {
                    dr = ( DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryRow ) dt.Rows[ 0 ];
                    // vlngWPK is a long, and Convert.ToInt32 throws OverflowException above
                    // 2,147,483,647 instead of truncating.
                    dr.lngWPKBeneficiary = Convert.ToInt32( vlngWPK );
                    dr.lngenmPortalRowStatus = 1;
                    blnReturn = clsBeneficiary.SaveRow( dr, ref intNewPk, ref rlsBLLMessage );
                }
                else
                {
                    //No such record!
                    blnReturn = false;
                }
            }
            catch ( Exception Exc )
            {

                // This is the only catch, so SQL errors also reach the caller through it.
                throw Exc;
            }



            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPortalBeneficiary with the rows SelectRowsPendingUpload returns for the given
        /// portal row status. The bare throw statements rethrow the caught exception with its stack
        /// trace kept.
        /// </summary>
        public bool GetPortalBeneficiaryRowsPendingUpload(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref DORVAVO.Datasets.Extended.dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            bool blnReturn = true;
            DORVAVO.clsDALPortalBeneficiary clsDAL = new DORVAVO.clsDALPortalBeneficiary();

            try
            {
                blnReturn = clsDAL.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalBeneficiary);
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

    }
}
