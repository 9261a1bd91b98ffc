/*
 * Moves addition/deduction records between the local tables and a portal in both directions.
 * Upload results are handled one by one. A Failed result becomes a Critical message. Any other
 * result looks up the local row by intLocalID: when found, it stores the portal key (intWPK) and
 * marks the row Sent; when not found, the result is saved through clsTempWPKUpdate. Downloads go
 * through SavePortalAdditionDeduction, which loads or creates a local row, copies every portal
 * field with a default for nulls, and saves it inside one SQL transaction that it commits or rolls
 * back. The Get methods hand their table to clsDALPortalAdditionDeduction to fill.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BRASAVEL.Classes.WebAPI.Responses;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Portal.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields; every method builds its own clsAdditionDeduction, DAL, connection or
    /// temp-update objects, so calls share no state and can run in any order.
    /// </summary>
    public class clsPortalAdditionDeduction
    {
        /// <summary>
        /// A null list is skipped and adds no messages. Results are handled in list order: failures
        /// become messages and the rest go to UpdateAdditionDeductionWPK. An exception from that
        /// call stops the loop and reaches the caller.
        /// </summary>
        public void ProcessAdditionDeductionResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (var result in lsResults)
                {
                    // A failed upload is reported as a Critical message carrying the portal's
                    // strMessage. The local row is not touched here, so its portal status and key
                    // stay as they were.
                    if (result.enmStatus == RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "AdditionDeduction", result.strMessage,
                            clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        // Any status other than Failed is treated as accepted, and its portal key
                        // is recorded on the local row.
                        this.UpdateAdditionDeductionWPK(result, ref lsBLLMessage);
                    }
                }
            }
        }

        /// <summary>
        /// Returns true only when the local row for objResult.intLocalID is found and UpdateRow
        /// succeeds. When the row is not found, the result is kept in the temp table through
        /// clsTempWPKUpdate and the method returns false.
        /// </summary>
        public bool UpdateAdditionDeductionWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnReturn = false;

            var dtAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            var drAdditionDeduction = dtAdditionDeduction.NewtblAdditionDeductionRow();

            clsAdditionDeduction objAdditionDeduction = new clsAdditionDeduction();
            clsTempWPKUpdate objTempWPKUpdate = new clsTempWPKUpdate();

            //Get Record That We Need to Update. 
            if (objAdditionDeduction.GetAdditionDeductionRow(objResult.intLocalID, ref dtAdditionDeduction))
            {
                //Update WPK.
                blnReturn = this.SetRecordAsSubmittedToPortal(objResult, dtAdditionDeduction, ref lsBLLMessage);
            }
            else
            {
                //Save to TempWPK Table. It will update on next call log.
                objTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "AdditionDeduction", ref lsBLLMessage);
            }

            return blnReturn;
        }

        /// <summary>
        /// Expects dtAdditionDeduction to already hold the row loaded by GetAdditionDeductionRow,
        /// and changes only the first row. Returns UpdateRow's result, with any messages added to
        /// lsBLLMessage.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction = dtAdditionDeduction.NewtblAdditionDeductionRow();
            clsAdditionDeduction objAdditionDeduction = new clsAdditionDeduction();

            // Edits go to the loaded row, not the blank one made above, so UpdateRow receives the
            // existing record with its key and other columns intact.
            drAdditionDeduction = dtAdditionDeduction[0];
            // Stores the key the portal assigned. SavePortalAdditionDeduction later compares this
            // value with the portal row's key to detect records that do not match.
            drAdditionDeduction.lngWPKAdditionDeduction = (int)objResult.intWPK;
            // Status and key are set on the same row before a single UpdateRow call, so they are
            // written together.
            drAdditionDeduction.lngenmPortalRowStatus = (int)GalneRen.Portal.Enums.PortalRowStatus.Sent;

            return objAdditionDeduction.UpdateRow(drAdditionDeduction, ref lsBLLMessage);
        }     

        /// <summary>
        /// Copies portal values onto a local row field by field. Each check tests the portal row
        /// (rdrAdditionDeductionPortal) for DBNull and writes a default to the local row; otherwise
        /// it takes the portal value.
        /// </summary>
        public bool TransferPortalAdditionDeductionToAdditionDeduction(
            ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionRow rdrAdditionDeductionPortal, ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
        {
            // Starts true and is set false only just before a rethrow, so the method returns true
            // whenever it returns normally; any failure reaches the caller as an exception.
            bool blnReturn = true;
            try
            {
                #region Non Nullable Columns

                // The null-or-copy pattern repeated below keeps every non-nullable column set
                // before SaveRow. Example: a portal row with a null lngFKCompany gives 0.
                if (rdrAdditionDeductionPortal.IsNull("lngFKCompany") == true)
                {
                    rdrAdditionDeduction.lngFKCompany = 0;
                }
                else
                {
                    rdrAdditionDeduction.lngFKCompany = rdrAdditionDeductionPortal.lngFKCompany;
                }

                if (rdrAdditionDeductionPortal.IsNull("strDescription") == true)
                {
                    // A null text value becomes an empty string rather than null, so the local
                    // column always holds a string.
                    rdrAdditionDeduction.strDescription = "";
                }
                else
                {
                    rdrAdditionDeduction.strDescription = rdrAdditionDeductionPortal.strDescription;
                }

                if (rdrAdditionDeductionPortal.IsNull("strShortDesc") == true)
                {
                    rdrAdditionDeduction.strShortDesc = "";
                }
                else
                {
                    rdrAdditionDeduction.strShortDesc = rdrAdditionDeductionPortal.strShortDesc;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnAddition") == true)
                {
                    rdrAdditionDeduction.blnAddition = false;
                }
                else
                {
                    rdrAdditionDeduction.blnAddition = rdrAdditionDeductionPortal.blnAddition;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnTax") == true)
                {
                    rdrAdditionDeduction.blnTax = false;
                }
                else
                {
                    rdrAdditionDeduction.blnTax = rdrAdditionDeductionPortal.blnTax;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnNIC") == true)
                {
                    rdrAdditionDeduction.blnNIC = false;
                }
                else
                {
                    rdrAdditionDeduction.blnNIC = rdrAdditionDeductionPortal.blnNIC;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnPension") == true)
                {
                    rdrAdditionDeduction.blnPension = false;
                }
                else
                {
                    rdrAdditionDeduction.blnPension = rdrAdditionDeductionPortal.blnPension;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnHoliday") == true)
                {
                    rdrAdditionDeduction.blnHoliday = false;
                }
                else
                {
                    rdrAdditionDeduction.blnHoliday = rdrAdditionDeductionPortal.blnHoliday;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnGrossUp") == true)
                {
                    rdrAdditionDeduction.blnGrossUp = false;
                }
                else
                {
                    rdrAdditionDeduction.blnGrossUp = rdrAdditionDeductionPortal.blnGrossUp;
                }

                if (rdrAdditionDeductionPortal.IsNull("decMultiplier") == true)
                {
                    rdrAdditionDeduction.dblMultiplier = 0.00;
                }
                else
                {
                    rdrAdditionDeduction.dblMultiplier = Convert.ToDouble(rdrAdditionDeductionPortal.decMultiplier);
                }

                if (rdrAdditionDeductionPortal.IsNull("decOptionalRate") == true)
                {
                    rdrAdditionDeduction.dblOptionalRate = 0.00;
                }
                else
                {
                    rdrAdditionDeduction.dblOptionalRate = Convert.ToDouble(rdrAdditionDeductionPortal.decOptionalRate);
                }

                if (rdrAdditionDeductionPortal.IsNull("blnReducingBalance") == true)
                {
                    rdrAdditionDeduction.blnReducingBalance = false;
                }
                else
                {
                    rdrAdditionDeduction.blnReducingBalance = rdrAdditionDeductionPortal.blnReducingBalance;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnCarryForwardDeficit") == true)
                {
                    rdrAdditionDeduction.blnCarryForwardDeficit = false;
                }
                else
                {
                    rdrAdditionDeduction.blnCarryForwardDeficit = rdrAdditionDeductionPortal.blnCarryForwardDeficit;
                }

                if (rdrAdditionDeductionPortal.IsNull("lngPayslipPriority") == true)
                {
                    rdrAdditionDeduction.lngPayslipPriority = 0;
                }
                else
                {
                    rdrAdditionDeduction.lngPayslipPriority = rdrAdditionDeductionPortal.lngPayslipPriority;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnBACSDeduction") == true)
                {
                    rdrAdditionDeduction.blnBACSDeduction = false;
                }
                else
                {
                    rdrAdditionDeduction.blnBACSDeduction = rdrAdditionDeductionPortal.blnBACSDeduction;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnHolidayCredits") == true)
                {
                    rdrAdditionDeduction.blnHolidayCredits = false;
                }
                else
                {
                    rdrAdditionDeduction.blnHolidayCredits = rdrAdditionDeductionPortal.blnHolidayCredits;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnHolidayPay") == true)
                {
                    rdrAdditionDeduction.blnHolidayPay = false;
                }
                else
                {
                    rdrAdditionDeduction.blnHolidayPay = rdrAdditionDeductionPortal.blnHolidayPay;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnCISDedn") == true)
                {
                    rdrAdditionDeduction.blnCISDedn = false;
                }
                else
                {
                    rdrAdditionDeduction.blnCISDedn = rdrAdditionDeductionPortal.blnCISDedn;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnUmbrellaExp") == true)
                {
                    rdrAdditionDeduction.blnUmbrellaExp = false;
                }
                else
                {
                    rdrAdditionDeduction.blnUmbrellaExp = rdrAdditionDeductionPortal.blnUmbrellaExp;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnVar") == true)
                {
                    rdrAdditionDeduction.blnVar = false;
                }
                else
                {
                    rdrAdditionDeduction.blnVar = rdrAdditionDeductionPortal.blnVar;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnAttachableEarnings") == true)
                {
                    rdrAdditionDeduction.blnAttachableEarnings = false;
                }
                else
                {
                    rdrAdditionDeduction.blnAttachableEarnings = rdrAdditionDeductionPortal.blnAttachableEarnings;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnQualifyingEarnings") == true)
                {
                    rdrAdditionDeduction.blnQualifyingEarnings = false;
                }
                else
                {
                    rdrAdditionDeduction.blnQualifyingEarnings = rdrAdditionDeductionPortal.blnQualifyingEarnings;
                }

                if (rdrAdditionDeductionPortal.IsNull("blnSalaryExchange") == true)
                {
                    rdrAdditionDeduction.blnSalaryExchange = false;
                }
                else
                {
                    rdrAdditionDeduction.blnSalaryExchange = rdrAdditionDeductionPortal.blnSalaryExchange;
                }
                #endregion

                //lngWPKPortalAdditionDeduction
                if (rdrAdditionDeductionPortal.IsNull("lngWPKAdditionDeduction") == true)
                {
                    // The portal key sits outside the non-nullable region and always overwrites
                    // the local key. A null gives 0, which SavePortalAdditionDeduction's mismatch
                    // check treats as no key, because that check fires only for a local key above
                    // 0.
                    rdrAdditionDeduction.lngWPKAdditionDeduction = 0;
                }
                else
                {
                    rdrAdditionDeduction.lngWPKAdditionDeduction = rdrAdditionDeductionPortal.lngWPKAdditionDeduction;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Writes one portal row into the local table inside a single SQL transaction. On a key
        /// mismatch it returns false with a Critical message and saves nothing. It returns false
        /// after a rollback when SaveRow fails, and true after a commit. On an exception it rolls
        /// back if a transaction exists and rethrows.
        /// </summary>
        public bool SavePortalAdditionDeduction(
            dstxPortalAdditionDeduction.vwPortalAdditionDeductionRow vdrPortalAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            //Global Var's
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            clsAdditionDeduction objAdditionDeduction = new clsAdditionDeduction();
            clsConnection objConnection = new clsConnection();

            //TempVar's
            dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction;
            string vstrConnectionString = "";
            SqlTransaction transaction = null;
            Int32 intPrimaryKey = 0;
            int intPortalPK = 0;

            try
            {
                // GetConnectionString fills vstrConnectionString through its ref parameter, so it
                // must run before the SqlConnection is built from that string.
                objConnection.GetConnectionString(ref vstrConnectionString);
                SqlConnection conn = new SqlConnection(vstrConnectionString);

                SqlCommand comm = conn.CreateCommand();
                conn.Open();
                // The transaction is attached to comm, then passed with conn into SaveRow, so the
                // save runs inside it and is committed or rolled back as one unit.
                transaction = conn.BeginTransaction();
                comm.Transaction = transaction;

                //EXISTING Record
                if (vdrPortalAdditionDeduction.lngPKAdditionDeduction > 0)
                {
                    intPortalPK = vdrPortalAdditionDeduction.lngPKAdditionDeduction;
                    objAdditionDeduction.GetAdditionDeductionRow(intPortalPK, ref dtAdditionDeduction);

                    // Only the first loaded row is used. The transfer edits it in place, so
                    // SaveRow receives the existing record.
                    drAdditionDeduction = dtAdditionDeduction[0];

                    // Keys conflict only when the local row already has a portal key above 0 that
                    // differs. Example: local 57 with portal 58 gives the error and nothing is
                    // saved. Local 0 with portal 58 passes, and the transfer then writes 58 to the
                    // local row.
                    if (drAdditionDeduction.lngWPKAdditionDeduction != vdrPortalAdditionDeduction.lngWPKAdditionDeduction && drAdditionDeduction.lngWPKAdditionDeduction > 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage(
                            "Error: The Portal AdditionDeduction Keys do not match. ",
                            clsEnum.enmMessageType.Critical));

                        blnReturn = false;
                    }
                    else
                    {
                        blnReturn = this.TransferPortalAdditionDeductionToAdditionDeduction(ref vdrPortalAdditionDeduction, ref drAdditionDeduction);
                    }
                }
                else//NEW Record
                {

                    // The new row is built from the table's schema but not added to the table; it
                    // is passed straight to SaveRow.
                    drAdditionDeduction = dtAdditionDeduction.NewtblAdditionDeductionRow();

                    //Set Defaults For New AdditionDeduction From Manual Release.
                    SetDefaultsForNewAdditionDeduction(ref drAdditionDeduction);

                    //Transfer Variables
                    blnReturn = this.TransferPortalAdditionDeductionToAdditionDeduction(ref vdrPortalAdditionDeduction, ref drAdditionDeduction);

                }

                //SAVE
                if (blnReturn)
                {
                    // SaveRow receives the open conn and transaction, so its write is part of this
                    // transaction; intPrimaryKey is passed by ref for SaveRow to fill.
                    if (objAdditionDeduction.SaveRow(drAdditionDeduction, ref intPrimaryKey, ref rlsBLLMessage, ref conn, ref transaction))
                    {
                        // Commits only after a successful save. On failure, Rollback undoes any
                        // partial write made inside the transaction.
                        transaction.Commit();
                        blnReturn = true;
                    }
                    else
                    {
                        transaction.Rollback();
                        blnReturn = false;
                    }
                }

                conn.Close();
            }
            catch (SqlException e)
            {
                // transaction is still null when the failure happens before BeginTransaction, for
                // example while getting the connection string or opening the connection, so there
                // is nothing to roll back.
                if (transaction != null)
                {
                    transaction.Rollback();
                }
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                if (transaction != null)
                {
                    transaction.Rollback();
                }
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Called on new rows before portal values are copied in; it returns true and rethrows any
        /// exception.
        /// </summary>
        public bool SetDefaultsForNewAdditionDeduction(ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
        {
            bool blnReturn = true;
            try
            {
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the local row by vlngPKAdditionDeduction, stores the portal key, marks the row
        /// Sent and saves it. Unlike UpdateAdditionDeductionWPK, a missing row gives false with no
        /// message and no temp-table fallback. The long key is cast to int, so it must fit in
        /// Int32.
        /// </summary>
        public bool SetPortalAdditionDeductionAsSubmitted(int vlngPKAdditionDeduction, long vlngWPKAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsAdditionDeduction objAdditionDeduction = new clsAdditionDeduction();
            dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction =
                new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction;
            Int32 intPrimaryKey = 0;

            try
            {
                if (objAdditionDeduction.GetAdditionDeductionRow(vlngPKAdditionDeduction, ref dtAdditionDeduction))
                {
                    drAdditionDeduction = dtAdditionDeduction[0];

                    drAdditionDeduction.lngWPKAdditionDeduction = (int)vlngWPKAdditionDeduction;
                    drAdditionDeduction.lngenmPortalRowStatus = (int)GalneRen.Portal.Enums.PortalRowStatus.Sent;

                    // Uses the SaveRow overload without connection or transaction arguments,
                    // unlike SavePortalAdditionDeduction.
                    blnReturn = objAdditionDeduction.SaveRow(drAdditionDeduction, ref intPrimaryKey,
                        ref rlsBLLMessage);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (Exception e)
            {
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPortalAdditionDeduction through SelectRowsPendingUpload. Which rows count as
        /// pending for enmPortalRowStatus is decided in that DAL call, and the bool returned is the
        /// DAL's own result.
        /// </summary>
        public bool GetPortalAdditionDeductionRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnReturn = true;
            clsDALPortalAdditionDeduction objDALPortalAdditionDeduction = new clsDALPortalAdditionDeduction();
            try
            {
                blnReturn = objDALPortalAdditionDeduction.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalAdditionDeduction);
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
        /// Works the same way as the method above, through SelectRowsPendingUploadWhereParentSent,
        /// which holds the selection rule.
        /// </summary>
        public bool GetPortalAdditionDeductionRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnReturn = true;
            clsDALPortalAdditionDeduction objDALPortalAdditionDeduction = new clsDALPortalAdditionDeduction();
            try
            {
                blnReturn = objDALPortalAdditionDeduction.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalAdditionDeduction);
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
        /// Passes vlngFKCompany together with the status to SelectRowsPendingUploadByCompany and
        /// returns that call's result.
        /// </summary>
        public bool GetPortalAdditionDeductionRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany,
            ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnReturn = true;
            clsDALPortalAdditionDeduction objDALPortalAdditionDeduction = new clsDALPortalAdditionDeduction();
            try
            {
                blnReturn = objDALPortalAdditionDeduction.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalAdditionDeduction);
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
        /// Gets a vwPortalAdditionDeduction Row.
        /// </summary>
        /// <param name="vintPK">The Primary Key For This vwPortalAdditionDeduction Row.</param>
        /// <param name="rdtPortalAdditionDeduction">The vwPortalAdditionDeduction Datatable. Pass By Ref.</param>
        public bool GetPortalAdditionDeductionRow(int vintPK,
            ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnReturn = true;
            clsDALPortalAdditionDeduction objDALPortalAdditionDeduction = new clsDALPortalAdditionDeduction();
            try
            {
                // The DAL fills the caller's table through ref. Since exceptions are rethrown, a
                // false return can only come from SelectRow itself.
                blnReturn = objDALPortalAdditionDeduction.SelectRow(vintPK, ref rdtPortalAdditionDeduction);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return (blnReturn);
        }
        /// <summary>
        /// Gets all vwPortalAdditionDeduction Rows.
        /// </summary>
        /// <param name="rdtPortalAdditionDeduction">The vwPortalAdditionDeduction Datatable. Pass By Ref.</param>
        public bool GetPortalAdditionDeductionRows(ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnReturn = true;
            clsDALPortalAdditionDeduction objDALPortalAdditionDeduction = new clsDALPortalAdditionDeduction();
            try
            {
                // Fills the caller's table with whatever rows SelectRows returns.
                blnReturn = objDALPortalAdditionDeduction.SelectRows(ref rdtPortalAdditionDeduction);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return (blnReturn);
        }
    }
}
