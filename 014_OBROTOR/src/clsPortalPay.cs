/*
 * Moves pay data between portal view rows and the local Pay table, and records upload results back
 * on local rows. SaveRow loads the local Pay row by key, copies four fields from the portal row
 * through TransferPortalPayValuesToPay, then updates or inserts through clsDALPay, reporting
 * failures as Critical clsBLLMessages. UpdatePayWPK and ProcessAdditionDeductionResults take
 * clsResult objects from an upload and write the returned web key onto the matching local Pay or
 * AdditionDeduction row, marking it Uploaded. When the row cannot be loaded, they hand the result
 * to clsTempWPKUpdate instead. The remaining methods forward pending-upload queries to
 * clsDALPortalPay.
 */
using OBROTOR.Classes.WebAPI.Responses;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Portal;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{

    /// <summary>
    /// Business logic layer to handle pays inserted through the portal
    /// </summary>
    public class clsPortalPay
    {
        /// <summary>
        /// Transfers the values in the PortalPay record to the Pay table.
        /// </summary>
        /// <param name="rdrPayPortal">PortalPay record containing the data</param>
        /// <param name="rdrPay">Pay record which will have the data written to</param>
        /// <returns>Boolean indicating success</returns>
        public bool TransferPortalPayValuesToPay(ref QUAVOLIX.Datasets.Multitables.dstxPortalPay.vwPortalPayRow rdrPayPortal, ref dstPay.tblPayRow rdrPay)
        {
            // Copies lngWPKPay, lngPKPay, lngWFKEmployee and the portal row status, writing 0 in
            // place of any null so the Pay row takes no DBNull for them. Other Pay columns keep
            // whatever the target row already held.
            bool pblnTransferSuccesful = true;

            try
            {

                // Each column is checked by name with IsNull before its typed property is read,
                // because reading a null column through a typed DataSet property throws.
                if (rdrPayPortal.IsNull("lngWPKPay")) rdrPay.lngWPKPay = 0; else rdrPay.lngWPKPay = rdrPayPortal.lngWPKPay;
                // The Pay row's own key is overwritten from the portal row, and SaveRow reads this
                // copied key to choose between update and insert afterwards.
                if (rdrPayPortal.IsNull("lngPKPay")) rdrPay.lngPKPay = 0; else rdrPay.lngPKPay = rdrPayPortal.lngPKPay;
                if (rdrPayPortal.IsNull("lngWFKEmployee")) rdrPay.lngWFKEmployee = 0; else rdrPay.lngWFKEmployee = rdrPayPortal.lngWFKEmployee;
                if (rdrPayPortal.IsNull("lngEnmPortalRowStatus")) rdrPay.lngenmPortalRowStatus = 0; else rdrPay.lngenmPortalRowStatus = rdrPayPortal.lngenmPortalRowStatus;
            }
            catch (SqlException ex)
            {
                pblnTransferSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnTransferSuccesful = false;
                throw ex;
            }

            return pblnTransferSuccesful;
        }

        public bool SaveRow(QUAVOLIX.Datasets.Multitables.dstxPortalPay.vwPortalPayRow vdrPortalPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Failures that are not exceptions are reported twice: as a false return and as a
            // Critical message whose location names the portal key, for example "Pay record: 42".
            bool pblnSaveSuccesful = true;
            clsDALPay dalPay = new clsDALPay();
            clsPay blPay = new clsPay();
            dstPay.tblPayDataTable rdtPay = new dstPay.tblPayDataTable();
            // This new detached row is only a placeholder; it is replaced by the loaded row before
            // any use.
            dstPay.tblPayRow rdrPay = rdtPay.NewtblPayRow();
            clsBLLMessage rlsBLLMessage_ = new clsBLLMessage();

            try
            {
                // The bool from GetPayRow is not kept; the row count decides, so a missing key
                // reaches the else branch with an "Unable to locate Pay record." message.
                blPay.GetPayRow(vdrPortalPay.lngPKPay, ref rdtPay);
                if (rdtPay.Rows.Count > 0)
                {
                    rdrPay = ((QUAVOLIX.Datasets.Standard.dstPay.tblPayRow)(rdtPay.Rows[0]));

                    // The transfer changes only the in-memory row; nothing reaches the database
                    // until the DAL call below.
                    pblnSaveSuccesful = TransferPortalPayValuesToPay(ref vdrPortalPay, ref rdrPay);

                    if (pblnSaveSuccesful)
                    {
                        // This key came from the portal row during the transfer. With portal
                        // lngPKPay 42, the row loaded as 42 is updated. The insert branch runs
                        // only if the copied key is 0 or less, and then rintPKRowJustInserted
                        // receives the new key.
                        if (rdrPay.lngPKPay > 0)
                        {
                            // UPDATE
                            pblnSaveSuccesful = dalPay.UpdateRow(rdrPay);
                        }
                        else
                        {
                            // INSERT
                            pblnSaveSuccesful = dalPay.InsertRow(rdrPay, ref rintPKRowJustInserted);
                        }

                        // The DAL gives no reason for a false result, so this fixed message is all
                        // the caller learns about the failed save.
                        if (!pblnSaveSuccesful)
                        {
                            // unable to save the update/insert 
                            rlsBLLMessage_ = new clsBLLMessage();
                            rlsBLLMessage_.MessageTitle = "Failure";
                            rlsBLLMessage_.MessageDescription = "Unable to update Pay record.";
                            rlsBLLMessage_.MessageLocation = "Pay record: " + vdrPortalPay.lngPKPay;
                            rlsBLLMessage_.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLMessage.Add(rlsBLLMessage_);
                        }
                    }
                    else
                    {
                        // unable to transfer the values.
                        rlsBLLMessage_ = new clsBLLMessage();
                        rlsBLLMessage_.MessageTitle = "Failure";
                        rlsBLLMessage_.MessageDescription = "Failed to transfer values to Pay record.";
                        rlsBLLMessage_.MessageLocation = "Pay record: " + vdrPortalPay.lngPKPay;
                        rlsBLLMessage_.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLMessage.Add(rlsBLLMessage_);
                    }
                }
                else
                {
                    // This is the only branch in SaveRow that sets false itself; the other
                    // failures take false from the transfer or the DAL call.
                    pblnSaveSuccesful = false;
                    rlsBLLMessage_ = new clsBLLMessage();
                    rlsBLLMessage_.MessageTitle = "Failure";
                    rlsBLLMessage_.MessageDescription = "Unable to locate Pay record.";
                    rlsBLLMessage_.MessageLocation = "Pay record: " + vdrPortalPay.lngPKPay;
                    rlsBLLMessage_.MessageType = clsEnum.enmMessageType.Critical;
                    rlsBLLMessage.Add(rlsBLLMessage_);
                }
            }
            catch (SqlException ex)
            {
                pblnSaveSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSaveSuccesful = false;
                throw ex;
            }

            return pblnSaveSuccesful;
        }

        /// <summary>
        /// Passes the key to the DAL, which fills the caller's multi-table dataset. That dataset
        /// type comes from CyteFenDAL rather than QUAVOLIX.
        /// </summary>
        public bool GetPortalPayMultiTableByFKPay(int vlngPKPay, ref CyteFenDAL.Datasets.Multitables.dstxPortalPay rdstxPortalPayMulti)
        {
            bool pblnSelectSuccesful = true;
            clsDALPortalPay dalPortalPay = new clsDALPortalPay();

            try
            {
                pblnSelectSuccesful = dalPortalPay.SelectPortalPayMultiTableByFKPay(vlngPKPay, ref rdstxPortalPayMulti);
            }
            catch (SqlException ex)
            {
                pblnSelectSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSelectSuccesful = false;
                throw ex;
            }

            return pblnSelectSuccesful;
        }

        #region WebSync
        public bool UpdatePayWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            // Returns true only when the local row was loaded and its update succeeded. When
            // GetPayRow returns false, the result goes to the temp table for later processing and
            // false is returned, even if that save works.
            bool blnRecordUpdated = false;

            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            dstPay.tblPayRow dPay = dtPay.NewtblPayRow();

            clsPay blPay = new clsPay();
            clsTempWPKUpdate clsTemp = new clsTempWPKUpdate();

            if( blPay.GetPayRow(objResult.intLocalID, ref dtPay))
            {
                // SetRecordAsSubmittedToPortal writes to the first row of the table GetPayRow just
                // filled.
                blnRecordUpdated = SetRecordAsSubmittedToPortal(objResult, dtPay, ref lsBLLMessage);
            }
            else
            {
                //save the wpk to a temp table for later processing
                clsTemp.SaveToTempTableToProcessLater(objResult, "Pay", ref lsBLLMessage);
            }


            return blnRecordUpdated;
        }

        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstPay.tblPayDataTable dtPay, ref List<clsBLLMessage> lsBLLMessage)
        {
            // Pay overload: the first row of the table is given the key the portal returned and
            // the Uploaded status, then saved through clsPay.UpdateRow, which receives
            // lsBLLMessage. Its bool becomes the result.
            dstPay.tblPayRow dPay = dtPay.NewtblPayRow();
            clsPay blPay = new clsPay();

            // The new row made just above is dropped here in favour of the loaded one.
            dPay = dtPay[0];

            dPay.lngWPKPay = objResult.intWPK;
            // The status is cast to long to match the row column. Apart from the copy in
            // TransferPortalPayValuesToPay, Uploaded is the only status this class assigns.
            dPay.lngenmPortalRowStatus = (long)Enums.PortalRowStatus.Uploaded;

            return blPay.UpdateRow(dPay, ref lsBLLMessage);
        }

        public void ProcessAdditionDeductionResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            // A null or empty list does nothing. For each result, an Error status adds a Critical
            // "Upload Error" message with the result's text and leaves the local row untouched;
            // any other status updates the row. The bool from UpdateAdditionDeductionWPK is not
            // kept, so a failed update shows only through lsBLLMessage, if at all.
            if (lsResults!=null && lsResults.Count > 0) 
            {
                foreach (clsResult objResult in lsResults)
                {
                    if (objResult.enmStatus == Enums.RecordStatus.Error)
                    {
                        lsBLLMessage.Add(new clsBLLMessage(
                            "Upload Error",
                            "Addition/Deduction",
                            objResult.strMessage,
                            clsEnum.enmMessageType.Critical));
                    }
                    else
                        UpdateAdditionDeductionWPK(objResult, ref lsBLLMessage);
                }
            }
        }

        private bool UpdateAdditionDeductionWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            // Same pattern as UpdatePayWPK for AdditionDeduction rows. A loaded row is marked
            // Uploaded with the portal key; otherwise the result is stored for later under the
            // name "AdditionDeduction", and false is returned in that case.
            bool blnRecordUpdated = false;

            dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAdditionDeduction.tblAdditionDeductionRow dAdditionDeduction = dtAdditionDeduction.NewtblAdditionDeductionRow();

            clsAdditionDeduction blAdditionDeduction = new clsAdditionDeduction();
            clsTempWPKUpdate clsTemp = new clsTempWPKUpdate();

            if (blAdditionDeduction.GetAdditionDeductionRow(objResult.intLocalID, ref dtAdditionDeduction))
            {
                blnRecordUpdated = SetRecordAsSubmittedToPortal(objResult, dtAdditionDeduction, ref lsBLLMessage);
            }
            else
            {
                //save the wpk to a temp table for later processing
                clsTemp.SaveToTempTableToProcessLater(objResult, "AdditionDeduction", ref lsBLLMessage);
            }


            return blnRecordUpdated;
        }

        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction, ref List<clsBLLMessage> lsBLLMessage)
        {
            // Unlike the Pay overload, the portal key is cast to int before it is stored on
            // lngWPKAdditionDeduction.
            dstAdditionDeduction.tblAdditionDeductionRow dAdditionDeduction = dtAdditionDeduction.NewtblAdditionDeductionRow();
            clsAdditionDeduction blAdditionDeduction = new clsAdditionDeduction();

            dAdditionDeduction = dtAdditionDeduction[0];

            dAdditionDeduction.lngWPKAdditionDeduction = (int)objResult.intWPK;
            dAdditionDeduction.lngenmPortalRowStatus = (long)Enums.PortalRowStatus.Uploaded;

            return blAdditionDeduction.UpdateRow(dAdditionDeduction, ref lsBLLMessage);
        }

        public bool SetPortalPayAsSubmitted(int vlngPKPay, long vlngWPKPay, long vlngWFKPortalRegistration, long vlngWFKEmployee,  ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Loads the Pay row by local key, stamps it with the portal key, portal registration,
            // portal employee and Uploaded status, and saves it through clsPay.SaveRow. A key that
            // GetPayRow cannot load returns false without adding any message.
            bool pblnUpdateSuccessful = true;
            clsPay blPay = new clsPay();
            dstPay.tblPayDataTable rdtPay = new dstPay.tblPayDataTable();
            dstPay.tblPayRow rdrPay;
            // Receives the key of any insert SaveRow performs; its value is not used afterwards.
            Int32 vintPRowJustInserted = 0;

            try
            {
                if (blPay.GetPayRow(vlngPKPay, ref rdtPay))
                {
                    rdrPay = ((dstPay.tblPayRow)rdtPay.Rows[0]);
                    // lngWPKPay is overwritten even if the row already held a portal key.
                    rdrPay.lngWPKPay = vlngWPKPay;
                    rdrPay.lngWFKPortalRegistration = vlngWFKPortalRegistration;
                    rdrPay.lngWFKEmployee = vlngWFKEmployee;
                    rdrPay.lngenmPortalRowStatus = (long)DraleRix.Portal.Enums.PortalRowStatus.Uploaded;
                    pblnUpdateSuccessful = blPay.SaveRow(rdrPay, ref vintPRowJustInserted, ref rlsBLLMessage);
                }
                else
                {
                    pblnUpdateSuccessful = false;
                }
            }
            catch (Exception ex)
            {

                // Exceptions are rethrown, so a false result here only means the row could not be
                // loaded or SaveRow returned false.
                throw ex;
            }

            return pblnUpdateSuccessful;
        }
        #endregion

        #region Portal Synchronisation

        /// <summary>
        /// Gets the rows pending upload.
        /// </summary>
        /// <param name="enmPortalRowStatus">The PortalRowStatus enum with the status of the records you're looking for</param>
        /// <param name="rdstxPortalPay">The rdstxPortalPay that will be populated with the records</param>
        /// <returns>True if the records were retrieved successfully, else false</returns>
        public bool GetPortalPayPendingUpload(Enums.PortalRowStatus enmPortalRowStatus, ref QUAVOLIX.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {

            // Returns the DAL's result for rows in the given portal status, filled into the
            // caller's table. Exceptions from the query propagate unchanged.
            bool pblnSelectDataSuccesful = true;
            clsDALPortalPay dalPortalPay = new clsDALPortalPay();

            try
            {
                pblnSelectDataSuccesful = dalPortalPay.SelectRowsPendingUpload(enmPortalRowStatus, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            return pblnSelectDataSuccesful;
        }

        /// <summary>
        /// Get a list of the Pay for an employee that is pending an upload from a company to the portal.
        /// </summary>
        /// <param name="enmPortalRowStatus">The status of the pending upload</param>
        /// <param name="vintFKEmployee">The Employees primary key</param>
        /// <param name="rdstxPortalPay">Pay information that will work with the xWPK</param>
        /// <returns>True if the operation is successful</returns>
        public bool GetPortalPayPendingUploadByEmployee(Enums.PortalRowStatus enmPortalRowStatus, int vintFKEmployee, ref QUAVOLIX.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            // Same status query, narrowed to one employee key.
            bool pblnSelectDataSuccesful = true;
            clsDALPortalPay dalPortalPay = new clsDALPortalPay();

            try
            {
                pblnSelectDataSuccesful = dalPortalPay.SelectRowsPendingUploadByEmployee(enmPortalRowStatus, vintFKEmployee, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            return pblnSelectDataSuccesful;
        }

        /// <summary>
        /// Get a list of the Pay for a Company that is pending an upload from a company to the portal.
        /// </summary>
        /// <param name="enmPortalRowStatus">The status of the pending upload</param>
        /// <param name="vintFKCompany">The Company's primary key</param>
        /// <param name="rdstxPortalPay">Pay information that will work with the xWPK</param>
        /// <returns>True if the operation is successful</returns>
        public bool GetPortalPayPendingUploadByCompany(Enums.PortalRowStatus enmPortalRowStatus, int vintFKCompany, ref QUAVOLIX.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            // Same status query, narrowed to one company key.
            bool pblnSelectDataSuccesful = true;
            clsDALPortalPay dalPortalPay = new clsDALPortalPay();

            try
            {
                pblnSelectDataSuccesful = dalPortalPay.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vintFKCompany, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            return pblnSelectDataSuccesful;
        }

        /// <summary>
        /// Get a list of the Pay for an Section that is pending an upload from a company to the portal.
        /// </summary>
        /// <param name="enmPortalRowStatus">The status of the pending upload</param>
        /// <param name="vintFKSection">The Section's primary key</param>
        /// <param name="rdstxPortalPay">Pay information that will work with the xWPK</param>
        /// <returns>True if the operation is successful</returns>
        public bool GetPortalPayPendingUploadBySection(Enums.PortalRowStatus enmPortalRowStatus, int vintFKSection, ref QUAVOLIX.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            // Same status query, narrowed to one section key, through the DAL's
            // SelectPortalPayPendingUploadBySection.
            bool pblnSelectDataSuccesful = true;
            clsDALPortalPay dalPortalPay = new clsDALPortalPay();

            try
            {
                pblnSelectDataSuccesful = dalPortalPay.SelectPortalPayPendingUploadBySection(enmPortalRowStatus, vintFKSection, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            return pblnSelectDataSuccesful;
        }

        /// <summary>
        /// Get a list of the Pay that is pending an upload from a company to the portal, where the Pay's parent has been sent.
        /// </summary>
        /// <param name="enmPortalRowStatus">The status of the pending upload</param>
        /// <param name="rdstxPortalPay">Pay information that will work with the xWPK</param>
        /// <returns>True if the operation is successful</returns>
        public bool GetPortalPayPendingUploadWhereParentSent(Enums.PortalRowStatus enmPortalRowStatus, ref QUAVOLIX.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            // Filters by status and by the parent having been sent, as the DAL query decides.
            bool pblnSelectDataSuccesful = true;
            clsDALPortalPay dalPortalPay = new clsDALPortalPay();

            try
            {
                pblnSelectDataSuccesful = dalPortalPay.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            return pblnSelectDataSuccesful;
        }

        public bool GetPortalPayPendingUploadWhereParentSentByCompany(int lngPKCompany, Enums.PortalRowStatus enmPortalRowStatus, ref QUAVOLIX.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            // Combines the parent-sent filter with a company key. Unlike the other queries here,
            // the company key comes before the status argument.
            bool pblnSelectDataSuccesful = true;
            clsDALPortalPay dalPortal = new clsDALPortalPay();

            try
            {
                pblnSelectDataSuccesful = dalPortal.SelectRowsPendingUploadWhereParentSentByCompany(lngPKCompany, enmPortalRowStatus, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSelectDataSuccesful = false;
                throw ex;
            }

            return pblnSelectDataSuccesful;
        }
        #endregion
    }
}
