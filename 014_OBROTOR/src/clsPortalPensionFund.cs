using System;
using System.Collections.Generic;
using QUAVOLIX;
using OBROTOR.Classes.WebAPI.Responses;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstDataEntryTMPTableAdapters;
using DraleRix.Portal;
using QUAVOLIX.Datasets.Standard.dstPensionFundTableAdapters;
using QUAVOLIX.Datasets.Extended.dstxPortalPensionFundTableAdapters;
using QUAVOLIX.Datasets.Extended;

namespace OBROTOR
{
    #region Custom Class
    /// <summary>
    /// Business layer class for portal pension fund records. It turns upload results into web keys
    /// on local rows and saves portal rows into the PensionFund table.
    /// </summary>
    public class clsPortalPensionFund
    {
        /// <summary>
        /// This procedure processes the returned results of the upload
        /// </summary>
        /// <param name="lsResults">The results returned by the upload.</param>
        /// <param name="lsBLLMessage">A list of business logic layer messages generated.</param>
        public void ProcessPensionFundResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            // A null result list is treated as nothing to do, and no message is added.
            if (lsResults != null)
            {
                foreach (clsResult result in lsResults)
                {
                    // Error results only produce a critical message. Their local row is not
                    // touched, so it keeps its current portal row status.
                    if (result.enmStatus == DraleRix.Portal.Enums.RecordStatus.Error)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "PensionFund", result.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else UpdatePensionFundWPK(result, ref lsBLLMessage);
                }
            }
        }

        /// <summary>
        /// Returns true only when the local row was found and its update succeeded. A result whose
        /// row is missing is parked in the temp table and still returns false, so false does not
        /// always mean the result was lost.
        /// </summary>
        public bool UpdatePensionFundWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnSuccess = false;

            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drPensionFund = (dstPensionFund.tblPensionFundRow)dtPensionFund.NewRow();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsTempWPKUpdate objTempWPK = new clsTempWPKUpdate();

            // The row may not exist locally yet. In that case the result is kept under the
            // "PensionFund" key so it can be applied once the row appears.
            if (objPensionFund.GetPensionFundRow(objResult.intLocalID, ref dtPensionFund))
            {
                blnSuccess = SetRecordAsSubmittedToPortal(objResult, dtPensionFund, ref lsBLLMessage);
            }
            else
            {
                // failed to find pension fund, save to temp table to be processed later
                objTempWPK.SaveToTempTableToProcessLater(objResult, "PensionFund", ref lsBLLMessage);
            }

            return blnSuccess;
        }

        /// <summary>
        /// The caller must pass a table already filled by GetPensionFundRow. Only the first row is
        /// updated, and an empty table would fail on the index.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstPensionFund.tblPensionFundDataTable dtPensionFund, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstPensionFund.tblPensionFundRow drPensionFund = (dstPensionFund.tblPensionFundRow)dtPensionFund.NewRow();
            clsPensionFund objPensionFund = new clsPensionFund();

            // This replaces the blank row created above with the fetched row, so the update goes
            // to the existing record.
            drPensionFund = dtPensionFund[0];
            // The web key and the Submitted status are written together. This keeps a row from
            // showing as Submitted without the key the portal returned.
            drPensionFund.lngWPKPensionFund = (int)objResult.intWPK;
            drPensionFund.lngenmPortalRowStatus = (long)DraleRix.Portal.Enums.PortalRowStatus.Submitted;

            return objPensionFund.UpdateRow(drPensionFund, ref lsBLLMessage);
        }

        #region Business Logic Layer Methods/Functions
        /// <summary>
        /// This function saves the Portal Pension Fund to the Pension Fund table in the database.
        /// </summary>
        /// <param name="vdrPortalPensionFund">The data row from the vwPortalPensionFund 
        /// view containing the details to be saved to the PensionFund 
        /// table.</param>
        /// <param name="rlsBLLMessage">A list of business logic layer messages generated during the save process of the row.</param>
        /// <returns>A boolean value indicating whether or not the save is performed successfully.</returns>
        public bool SavePortalPensionFund(dstxPortalPensionFund.vwPortalPensionFundRow vdrPortalPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Save runs inside its own SQL transaction. The result is true only when SaveRow
            // succeeds and the commit goes through.
            bool blnSuccess = true;

            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsConnection objConnection = new clsConnection();

            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drPensionFund;

            string strConnectionString = "";
            System.Data.SqlClient.SqlTransaction objSQLTransaction = null;
            System.Data.SqlClient.SqlConnection objSQLConnection = null;

            int lngCount = 0;
            int lngPKPensionFund = 0;

            try
            {
                // The connection string is filled in by reference. The connection below is opened
                // on whatever value it returns.
                objConnection.GetConnectionString(ref strConnectionString);

                objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectionString);
                System.Data.SqlClient.SqlCommand objSQLCommand = objSQLConnection.CreateCommand();
                objSQLConnection.Open();

                // The transaction is opened on the same connection that SaveRow receives below.
                // This lets the row write be committed or rolled back as one unit.
                objSQLTransaction = objSQLConnection.BeginTransaction();
                objSQLCommand.Transaction = objSQLTransaction;

                // A positive primary key on the view row means an existing PensionFund row is
                // edited. Zero or a negative key means a new row is added.
                if (vdrPortalPensionFund.lngPKPensionFund > 0) //edit
                {
                    lngPKPensionFund = vdrPortalPensionFund.lngPKPensionFund;

                    //GET THE PENSION FUND ROW TO EDIT
                    objPensionFund.GetPensionFundRow(lngPKPensionFund, ref dtPensionFund);
                    // This takes the first row of the fetched table, so the key is expected to
                    // match exactly one record.
                    drPensionFund = dtPensionFund.Rows[0] as dstPensionFund.tblPensionFundRow;

                }
                else //add
                {
                    // NewRow only creates a detached row shaped like the table. Adding it to the
                    // table is left to the save step.
                    drPensionFund = (dstPensionFund.tblPensionFundRow)dtPensionFund.NewRow();

                    SetDefaultsForNewPensionFund(ref drPensionFund);
                }
                if (blnSuccess)
                {
                    // The connection and transaction are passed by reference so SaveRow writes
                    // inside this transaction rather than opening one of its own.
                    if (objPensionFund.SaveRow(drPensionFund, ref lngCount, ref rlsBLLMessage, ref objSQLConnection, ref objSQLTransaction))
                    {
                        objSQLTransaction.Commit();
                        blnSuccess = true;
                    }
                    else
                    {
                        // When SaveRow reports failure, nothing from this call stays in the
                        // database. Any detail is in the messages SaveRow added.
                        objSQLTransaction.Rollback();
                        blnSuccess = false;
                    }
                }
                // The connection is closed here on the normal path and disposed in finally on every path.
                objSQLConnection.Close();

            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                // Any exception rolls back the open transaction and is then rethrown to the
                // caller. This catch clause handles SQL errors.
                if (objSQLTransaction != null) objSQLTransaction.Rollback();
                blnSuccess = false;
                throw oErr;
            }
            catch (Exception oErr)
            {
                // Non-SQL errors are handled the same way: the transaction is rolled back and the
                // exception is rethrown.
                if (objSQLTransaction != null) objSQLTransaction.Rollback();
                blnSuccess = false;
                throw oErr;
            }
            finally
            {
                if (objSQLConnection != null) objSQLConnection.Dispose();
            }
            return blnSuccess;
        }

        /// <summary>
        /// This function sets the default values of the Pension Fund data row for
        /// those columns in the database that does not allow nulls.
        /// </summary>
        /// <param name="rdrPensionFund">The data row of the Pension Fund to set the 
        /// default values for.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// defaults for the data row has been set properly.</returns>
        public bool SetDefaultsForNewPensionFund(ref dstPensionFund.tblPensionFundRow rdrPensionFund)
        {
            // Always returns true, and the row is left as it was created.
            bool blnSuccess = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                throw oErr;
            }
            catch (Exception oErr)
            {
                throw oErr;
            }
            return blnSuccess;
        }

        #endregion

        #region WebAPI Functions/Methods

        /// <summary>
        /// This function sets the Portal Pension Fund data row to Submitted and set its received WPK.
        /// </summary>
        /// <param name="vlngPK">The LTSP primary key of the data row of the Portal Pension Fund to be set as submitted.</param>
        /// <param name="vlngWPK">The WPK to be set for the Portal Pension Fund row.</param>
        /// <param name="rlsBLLMessage">A list of business logic layer messages generated.</param>
        /// <returns></returns>
        public bool SetPortalPensionFundAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Marks one PensionFund row as Submitted and stores its web key. Returns false when no
            // row matches the key.
            bool blnSuccess = true;

            clsPensionFund objPensionFund = new clsPensionFund();

            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drPensionFund;

            int lngCount = 0;

            try
            {
                // The row is looked up by local primary key. A failed lookup gives false rather
                // than an exception.
                if (objPensionFund.GetPensionFundRow(vlngPK, ref dtPensionFund))
                {
                    drPensionFund = dtPensionFund.Rows[0] as dstPensionFund.tblPensionFundRow;

                    // The web key is received as a long and narrowed to int for the column.
                    drPensionFund.lngWPKPensionFund = (int)vlngWPK;
                    drPensionFund.lngenmPortalRowStatus = (long)DraleRix.Portal.Enums.PortalRowStatus.Submitted;

                    // This overload of SaveRow is called without a connection or transaction, so
                    // the write is not part of any transaction opened here.
                    blnSuccess = objPensionFund.SaveRow(drPensionFund, ref lngCount, ref rlsBLLMessage);

                } else { blnSuccess = false; }

            }
            catch (Exception oErr)
            {
                throw oErr;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This function gets the rows of the portal pension funds in the database 
        /// with its row status set to the specified portal row status.
        /// </summary>
        /// <param name="enmPortalRowStatus">The portal row status by which the rows 
        /// of the portal pension funds will be selected by.</param>
        /// <param name="rdtPortalPensionFund">The datatable of rows of portal pension fund 
        /// in the database with its row status set to the specified portal row status.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of rows is successful.</returns>
        public bool GetPortalPensionFundRowsPendingUpload(DraleRix.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            // The pending-upload methods below pass the status straight to the data layer. Their
            // result is whatever the data layer reports.
            bool blnSuccess = true;
            clsDALPortalPensionFund objDALPensionFund = new clsDALPortalPensionFund();

            try
            {
                // Rows are filtered only by the given portal row status.
                blnSuccess = objDALPensionFund.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalPensionFund);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccess = false;
                // A bare throw rethrows the exception with its original stack trace.
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }


        /// <summary>
        /// This function gets the rows of the portal pension funds in the database 
        /// with its row status set to the specified portal row status and 
        /// with its parent portal company row set to the specified portal row status.
        /// </summary>
        /// <param name="enmPortalRowStatus">The portal row status by which the rows 
        /// of the portal pension funds will be selected by.</param>
        /// <param name="rdtPortalPensionFund">The datatable of rows of portal pension fund 
        /// in the database with its row status set to the specified portal row status
        /// and with its parent portal company row set to the specified portal row status.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of rows is successful.</returns>
        public bool GetPortalPensionFundRowsPendingUploadWhereParentSent(DraleRix.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objDALPensionFund = new clsDALPortalPensionFund();

            try
            {
                // The data layer also filters on the status of the parent portal company row.
                blnSuccess = objDALPensionFund.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalPensionFund);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This function gets the rows of the portal pension funds in the database 
        /// with its row status set to the specified portal row status and belonging 
        /// to the parent portal company with the specified primary key.
        /// </summary>
        /// <param name="enmPortalRowStatus">The portal row status by which the rows 
        /// of the portal pension funds will be selected by.</param>
        /// <param name="vlngWFKCompany">The company primary key by which the 
        /// parent portal company would be identified.</param>
        /// <param name="rdtPortalPensionFund">The datatable of rows of portal pension fund 
        /// in the database with its row status set to the specified portal row status
        /// and belonging to the portal company with the specified primary key.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of rows is successful.</returns>
        public bool GetPortalPensionFundRowsPendingUploadByWFKCompany(DraleRix.Portal.Enums.PortalRowStatus enmPortalRowStatus, long vlngWFKCompany, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objDALPensionFund = new clsDALPortalPensionFund();

            try
            {
                // The company here is identified by its web foreign key, not by the local company
                // key used in the method below.
                blnSuccess = objDALPensionFund.SelectRowsPendingUploadByWFKPortalCompany(enmPortalRowStatus, vlngWFKCompany, ref rdtPortalPensionFund);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }


        /// <summary>
        /// This function gets the rows of the portal pension funds in the database 
        /// with its row status set to the specified portal row status and belonging 
        /// to the LTSP company with the specified primary key.
        /// </summary>
        /// <param name="enmPortalRowStatus">The portal row status by which the rows 
        /// of the portal pension funds will be selected by.</param>
        /// <param name="vlngFKCompany">The company primary key by which the 
        /// LTSP company would be identified.</param>
        /// <param name="rdtPortalPensionFund">The datatable of rows of portal pension fund 
        /// in the database with its row status set to the specified portal row status
        /// and belonging to the LTSP company with the specified primary key.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of rows is successful.</returns>
        public bool GetPortalPensionFundRowsPendingUploadByCompany(DraleRix.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objDALPensionFund = new clsDALPortalPensionFund();

            try
            {
                // The company here is identified by its local foreign key, not by its web key.
                blnSuccess = objDALPensionFund.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalPensionFund);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }
        #endregion

        /// <summary>
        /// This function gets the row of a portal pension fund in the database 
        /// identified by its unique integer primary key.
        /// </summary>
        /// <param name="vintPK">The integer primary key by which the 
        /// portal pension fund row is to be identified.</param>
        /// <param name="rdtPortalPensionFund">The datatable of a 
        /// portal pension fund row identified by its unique primary key.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of the portal pension fund is successful.</returns>
        public bool GetPortalPensionFundRow(int vintPK, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objDALPensionFund = new clsDALPortalPensionFund();

            try
            {
                // Returns the data layer's result for a single view row selected by local key.
                blnSuccess = objDALPensionFund.SelectRow(vintPK, ref rdtPortalPensionFund);
            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                blnSuccess = false;
                throw oErr;
            }
            catch (Exception oErr)
            {
                blnSuccess = false;
                throw oErr;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This function gets the portal pension fund rows in the database.
        /// </summary>
        /// <param name="rdtPortalPensionFund">The datatable of portal pension funds.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of portal pension funds is successful.</returns>
        public bool GetPortalPensionFundRows(ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objDALPensionFund = new clsDALPortalPensionFund();

            try
            {
                // Fills the table with every portal pension fund row, with no status filter.
                blnSuccess = objDALPensionFund.SelectRows(ref rdtPortalPensionFund);
            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                blnSuccess = false;
                throw oErr;
            }
            catch (Exception oErr)
            {
                blnSuccess = false;
                throw oErr;
            }

            return blnSuccess;
        }

    }
    #endregion
}
