/*
 * Links local pay records with a portal. Portal-pay view rows are read through clsDALPortalPay
 * with filters for status, employee, company, tax period, section and parent state. When the
 * portal returns a result, the local Pay or AdditionDeduction row is loaded by the result's local
 * ID, given the portal key and marked Sent. If that load fails, the result goes to
 * clsTempWPKUpdate to be kept for a later pass. A portal-pay row can also be copied field by field
 * onto a Pay row, with nulls turned into zero, and then saved. Every method creates its own
 * helpers, so the class keeps no state between calls.
 */
namespace BRASAVEL
{
    using DORVAVO;
    using DORVAVO.Datasets.Extended;
    using DORVAVO.Datasets.Standard;
    using GalneRen.Payroll.Enums;
    using GalneRen.Portal.Enums;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class clsPortalPay
    {
        /// <summary>
        /// Loads the portal-pay view row whose key is vintPK into the caller's table.
        /// </summary>
        public bool GetPortalPayRow(int vintPK, ref DORVAVO.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdtPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRow(vintPK, ref rdtPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                // Rethrowing with throw ex resets the stack trace to this method, so
                // callers see the failure as starting here rather than in the data layer.
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads every portal-pay view row, with no filter, into the caller's table.
        /// </summary>
        public bool GetPortalPayRows(ref DORVAVO.Datasets.Extended.dstxPortalPay.vwPortalPayDataTable rdtPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRows(ref rdtPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        // Get the PK for the record and use that to update the WPK
        public bool UpdatePayWPK(BRASAVEL.Classes.WebAPI.Responses.clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            // Starts as false, so the deferred path below returns false even though the result is
            // kept.
            bool blnSuccess = false;
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            dstPay.tblPayRow row = (dstPay.tblPayRow)dtPay.NewRow();
            clsPay pay = new clsPay();
            clsTempWPKUpdate objTempWPKupdate = new clsTempWPKUpdate();

            // The result's intLocalID is used as the Pay key. If the row loads, it receives the
            // portal key and Sent status. Otherwise the result is stored under the name "Pay" so
            // it can be matched later.
            if (pay.GetPayRow(objResult.intLocalID, ref dtPay))
            {
                blnSuccess = SetRecordAsSubmittedToPortal(objResult, dtPay, ref lsBLLMessage);
            }
            else
            {
                objTempWPKupdate.SaveToTempTableToProcessLater(objResult, "Pay", ref lsBLLMessage);
            }
            return blnSuccess;
        }

        /// <summary>
        /// Pay-table overload, chosen by the table type passed in. It writes the portal key and
        /// Sent status onto the loaded row and returns clsPay.UpdateRow's flag, with any messages
        /// added to lsBLLMessage.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(BRASAVEL.Classes.WebAPI.Responses.clsResult objResult, dstPay.tblPayDataTable dtPay, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstPay.tblPayRow row = (dstPay.tblPayRow)dtPay.NewRow();
            clsPay pay = new clsPay();

            // Only the first loaded row is changed. Indexing an empty table throws, so this relies
            // on the caller's lookup having filled the table.
            row = dtPay[0];
            row.lngWPKPay = objResult.intWPK;
            // The status column holds the enum's integer value, not its name.
            row.lngenmPortalRowStatus = (int)PortalRowStatus.Sent;
            return pay.UpdateRow(row, ref lsBLLMessage);
        }

        /// <summary>
        /// A null list does nothing. Each result is handled on its own, so one failure does not
        /// stop the rest. The outcome of each update is not returned, and problems show only as
        /// messages in lsBLLMessage.
        /// </summary>
        public void ProcessAdditionDeductionResults(List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (BRASAVEL.Classes.WebAPI.Responses.clsResult res in lsResults)
                {
                    // Only Failed is treated as a portal rejection and turned into a Critical
                    // message carrying the portal's text. Every other status goes on to the key
                    // update.
                    if (res.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Addition/Deduction", res.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        UpdateAdditionDeductionWPK(res, ref lsBLLMessage);
                    }
                }
            }
        }

        /// <summary>
        /// Matches UpdatePayWPK for addition/deduction rows. The result's intLocalID is the local
        /// key, and a failed lookup defers the result.
        /// </summary>
        private bool UpdateAdditionDeductionWPK(BRASAVEL.Classes.WebAPI.Responses.clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnSuccess = false;
            dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAdditionDeduction.tblAdditionDeductionRow row = (dstAdditionDeduction.tblAdditionDeductionRow)dtAdditionDeduction.NewRow();
            clsAdditionDeduction additionDeduction = new clsAdditionDeduction();
            clsTempWPKUpdate objTempWPKupdate = new clsTempWPKUpdate();

            if (additionDeduction.GetAdditionDeductionRow(objResult.intLocalID, ref dtAdditionDeduction))
            {
                blnSuccess = SetRecordAsSubmittedToPortal(objResult, dtAdditionDeduction, ref lsBLLMessage);
            }
            else
            {
                // The name "AdditionDeduction" tells the temp store which table this result
                // belongs to when it is processed later.
                objTempWPKupdate.SaveToTempTableToProcessLater(objResult, "AdditionDeduction", ref lsBLLMessage);
            }
            return blnSuccess;
        }

        /// <summary>
        /// AdditionDeduction-table overload of SetRecordAsSubmittedToPortal. It applies the same
        /// portal key and Sent status, then saves through clsAdditionDeduction.UpdateRow.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(BRASAVEL.Classes.WebAPI.Responses.clsResult objResult, dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstAdditionDeduction.tblAdditionDeductionRow row = (dstAdditionDeduction.tblAdditionDeductionRow)dtAdditionDeduction.NewRow();
            clsAdditionDeduction additionDeduction = new clsAdditionDeduction();

            row = dtAdditionDeduction[0];
            row.lngWPKAdditionDeduction = objResult.intWPK;
            row.lngenmPortalRowStatus = (int)PortalRowStatus.Sent;
            return additionDeduction.UpdateRow(row, ref lsBLLMessage);
        }

        /// <summary>
        /// Stamps a loaded Pay row with the portal's pay, registration and employee keys and Sent
        /// status, then saves it. If no row loads, it returns false and adds no message.
        /// </summary>
        public bool SetPortalPayAsSubmitted(int vlngPKPay, long vlngWPKPay, long vlngWFKPortalRegistration, long vlngWFKEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsPay pay = new clsPay();
            dstPay.tblPayDataTable dt = new dstPay.tblPayDataTable();
            dstPay.tblPayRow row;
            int rintPKRowJustInserted = 0;
            try
            {
                if (pay.GetPayRow(vlngPKPay, ref dt))
                {
                    row = (dstPay.tblPayRow)dt.Rows[0];
                    row.lngWPKPay = vlngWPKPay;
                    row.lngWFKPortalRegistration = vlngWFKPortalRegistration;
                    row.lngWFKEmployee = vlngWFKEmployee;
                    row.lngenmPortalRowStatus = (int)PortalRowStatus.Sent;
                    // The inserted-key output goes into a local that is then dropped. Only the
                    // success flag leaves this method.
                    blnSuccess = pay.SaveRow(row, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads portal-pay view rows whose portal status equals enmPortalRowStatus. The status is
        /// passed to the data layer as given.
        /// </summary>
        public bool GetPortalPayPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRowsPendingUpload(enmPortalRowStatus, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same status filter, narrowed to one employee key.
        /// </summary>
        public bool GetPortalPayPendingUploadByEmployee(PortalRowStatus enmPortalRowStatus, int vintFKEmployee, ref dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRowsPendingUploadByEmployee(enmPortalRowStatus, vintFKEmployee, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same status filter, narrowed to one company key.
        /// </summary>
        public bool GetPortalPayPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vintFKCompany, ref dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vintFKCompany, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Narrows the status filter by company, tax period and pay frequency together. All four
        /// values go to a single data-layer query.
        /// </summary>
        public bool GetPortalPayPendingUploadByCompanyAndTaxPeriod(PortalRowStatus enmPortalRowStatus, int intFKCompany, int intTaxPeriod, PayFrequency enmPayFrequency, ref dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRowsPendingUploadByCompanyAndTaxPeriod(enmPortalRowStatus, intFKCompany, intTaxPeriod, enmPayFrequency, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Status filter narrowed to a section key.
        /// </summary>
        public bool GetPortalPayPendingUploadBySection(PortalRowStatus enmPortalRowStatus, int vintFKSection, ref dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectPortalPayPendingUploadBySection(enmPortalRowStatus, vintFKSection, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Status filter plus a parent-sent condition, which the data-layer query applies.
        /// </summary>
        public bool GetPortalPayPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// The company key comes before the status here, which is the reverse of the other company
        /// filter, so check argument order when calling.
        /// </summary>
        public bool GetPortalPayPendingUploadWhereParentSentByCompany(int lngPKCompany, PortalRowStatus enmPortalRowStatus, ref dstxPortalPay.vwPortalPayDataTable rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            try
            {
                blnSuccess = pay.SelectRowsPendingUploadWhereParentSentByCompany(lngPKCompany, enmPortalRowStatus, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Finds the company's active employees and asks GetPortalPayByEmployee to fill the
        /// caller's dataset for each one in turn. If the employee lookup returns false, no portal
        /// pay is requested and the method still returns true.
        /// </summary>
        public bool GetPortalPayByCompany(int vlngPKCompany, ref DORVAVO.Datasets.Multitables.dstxPortalPay rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            clsEmployee employee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dt = new dstEmployee.tblEmployeeDataTable();
            DORVAVO.Datasets.Multitables.dstxPortalPay tempdstxPortalPay = new DORVAVO.Datasets.Multitables.dstxPortalPay();
            try
            {
                if (employee.GetRowsByFKCompanyFilterActiveEmployees(vlngPKCompany, ref dt))
                {
                    // The loop stops only at an exception. A false result for one employee does
                    // not end it.
                    foreach (dstEmployee.tblEmployeeRow row in dt.Rows)
                    {
                        if (this.GetPortalPayByEmployee(row.lngPKEmployee, ref rdstxPortalPay))
                        {
                            rdstxPortalPay.Merge(tempdstxPortalPay);
                        }
                    }
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;

        }

        /// <summary>
        /// Fills the caller's multi-table dataset with the portal pay for employee vlngFKEmployee
        /// and returns the data layer's flag.
        /// </summary>
        public bool GetPortalPayByEmployee(int vlngFKEmployee, ref DORVAVO.Datasets.Multitables.dstxPortalPay rdstxPortalPay)
        {
            bool blnSuccess = true;
            clsDALPortalPay pay = new clsDALPortalPay();
            clsEmployee employee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dt = new dstEmployee.tblEmployeeDataTable();
            try
            {
                blnSuccess = pay.SelectPortalPayByEmployee(vlngFKEmployee, ref rdstxPortalPay);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;

        }

        /// <summary>
        /// Copies four columns from a portal-pay row onto a Pay row. Each column is checked with
        /// IsNull by its string name first, because reading a DBNull column through a typed dataset
        /// property throws. A null becomes 0. For example, a null lngWPKPay gives 0L, and 5021
        /// gives 5021L. The string names must match the portal table's column names exactly.
        /// </summary>
        public bool TransferPortalPayValuesToPay(ref DORVAVO.Datasets.Multitables.dstxPortalPay.tblPortalPayRow rdrPayPortal, ref DORVAVO.Datasets.Standard.dstPay.tblPayRow rdrPay)
        {
            bool blnSuccess = true;
            try
            {
                if (rdrPayPortal.IsNull("lngWPKPay"))
                {
                    rdrPay.lngWPKPay = 0L;
                }
                else
                {
                    rdrPay.lngWPKPay = (long)rdrPayPortal.lngWPKPay;
                }
                if (rdrPayPortal.IsNull("lngPKPay"))
                {
                    rdrPay.lngPKPay = 0;
                }
                else
                {
                    rdrPay.lngPKPay = rdrPayPortal.lngPKPay;
                }
                if (rdrPayPortal.IsNull("lngWFKEmployee"))
                {
                    rdrPay.lngWFKEmployee = 0L;
                }
                else
                {
                    rdrPay.lngWFKEmployee = (long)rdrPayPortal.lngWFKEmployee;
                }
                // The portal column is spelled lngEnmPortalRowStatus, while the Pay property is
                // lngenmPortalRowStatus. Each name belongs to its own table.
                if (rdrPayPortal.IsNull("lngEnmPortalRowStatus"))
                {
                    rdrPay.lngenmPortalRowStatus = 0;
                }
                else
                {
                    rdrPay.lngenmPortalRowStatus = rdrPayPortal.lngEnmPortalRowStatus;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Saves a portal-pay row back onto its Pay record. It loads the Pay row by the portal
        /// row's lngPKPay, copies the portal values across, and then updates or inserts through
        /// clsDALPay. Every failure path adds a Critical message whose location reads "Pay record:
        /// " plus that key.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Multitables.dstxPortalPay.tblPortalPayRow vdrPortalPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPay pay = new clsDALPay();
            clsPay objPay = new clsPay();
            dstPay.tblPayDataTable dt = new dstPay.tblPayDataTable();
            dstPay.tblPayRow row = (dstPay.tblPayRow)dt.NewRow();
            clsBLLMessage item = new clsBLLMessage();
            try
            {
                // The row count below, not the flag returned here, decides whether a Pay row was
                // found.
                objPay.GetPayRow(vdrPortalPay.lngPKPay, ref dt);

                if (dt.Rows.Count > 0)
                {
                    row = (dstPay.tblPayRow)dt.Rows[0];
                    blnSuccess = this.TransferPortalPayValuesToPay(ref vdrPortalPay, ref row);

                    if (blnSuccess)
                    {
                        // The key now comes from the portal row. For example, 42 takes the update
                        // path. A key of 0 or less, including one that was null and became 0 in
                        // the transfer, takes the insert path and reports the new key through
                        // rintPKRowJustInserted.
                        if (row.lngPKPay > 0)
                        {
                            // Writes go straight to clsDALPay, not through clsPay.
                            blnSuccess = pay.UpdateRow(row);
                        }
                        else
                        {
                            blnSuccess = pay.InsertRow(row, ref rintPKRowJustInserted);
                        }

                        // A false flag from either write is turned into one message. The message
                        // text says "update" even when an insert failed.
                        if (!blnSuccess)
                        {
                            item = new clsBLLMessage();
                            item.MessageTitle = "Failure";
                            item.MessageDescription = "Unable to update Pay record.";
                            item.MessageLocation = "Pay record: " + vdrPortalPay.lngPKPay;
                            item.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLMessage.Add(item);
                        }
                    }
                    else
                    {
                        item = new clsBLLMessage();
                        item.MessageTitle = "Failure";
                        item.MessageDescription = "Failed to transfer values to Pay record.";
                        item.MessageLocation = "Pay record: " + vdrPortalPay.lngPKPay;
                        item.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLMessage.Add(item);
                    }
                }
                else
                {
                    // No Pay row matched the portal row's key, so nothing is written and the
                    // method returns false with a message.
                    blnSuccess = false;
                    item = new clsBLLMessage();
                    item.MessageTitle = "Failure";
                    item.MessageDescription = "Unable to locate Pay record.";
                    item.MessageLocation = "Pay record: " + vdrPortalPay.lngPKPay;
                    item.MessageType = clsEnum.enmMessageType.Critical;
                    rlsBLLMessage.Add(item);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
