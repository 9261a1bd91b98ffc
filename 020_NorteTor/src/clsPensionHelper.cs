/*
 * Sends one company's pending auto-enrolment pension data to its providers and pulls provider-side
 * changes back. SubmitPensionSubmissionsDue loads the Pending worker and contribution rows once.
 * It hands them to the NEST submit step and then to the Pension Sync submit step, then polls NEST
 * and Pension Sync for results, in that order. The Pension Sync submit step fills a list of job
 * and transaction IDs that the Pension Sync poll step then reads, so the poll must come after the
 * submit in the same call. RetrieveUpdatesFromPensionProvider walks the company's pension funds
 * and calls the NEST retrieval services or Pension Sync, depending on each fund's provider type.
 * Most methods report problems by appending to the caller's message list and returning false
 * rather than stopping, and caught exceptions are rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Threading;
using BRASAVEL;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Generic;
using GalneRen.Payroll;
using GalneRen.Payroll.Enums;
using GalneRen.Pensions.EnumConversion;
using GalneRen.Pensions.Enums;
using eNestEnrolWorkers = NorteTor.NEST.NESTEnrolWorkers;
using eNestRetrieveCurrentSetupDetails = NorteTor.NEST.NestRetrieveCurrentSetupDetails;
using eNestRetrieveMemberNotifiedStoppedContributions = NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributions;
using eNestRetrieveOptOuts = NorteTor.NEST.NESTRetrieveOptOuts;
using eNestRetrieveSchedules = NorteTor.NEST.NESTRetrieveSchedules;
using eNestUpdateContributions = NorteTor.NEST.NestUpdateContributions;
using eNESTApproveForPayment = NorteTor.NEST.NESTApproveForPayment;
using ePensionSync = NorteTor.PensionSync;
using clsEnumConversion = GalneRen.Pensions.EnumConversion.clsEnumConversion;
using NorteTor.Datasets.Entities;

namespace NorteTor
{
    /// <summary>
    /// Holds no fields. Each method creates the business-layer and provider objects it needs, so
    /// calls do not share state through the instance.
    /// </summary>
    public class clsPensionHelper
    {
        /// <summary>
        /// Submit transaction documents to NEST/Pension Sync
        /// </summary>
        /// <param name="vdrCompany"></param>
        /// <param name="vblnApproveForPayment"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool SubmitPensionSubmissionsDue(dstCompany.tblCompanyRow vdrCompany, bool vblnApproveForPayment, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, and a stage can only turn it false. A failing stage does not stop the
            // later stages from running.
            bool blnReturn = true;
            // SubmitPensionSyncSubmissions fills this with the job ID and transaction ID of each
            // file it submits. PollPensionSyncSubmissions then reads it. Transactions that were
            // already pending when found are not added, so they are not polled in this call.
            List<PensionSyncTransaction> lsPensionSyncTransaction = new List<PensionSyncTransaction>();
            clsPensionFund blPensionFund = new clsPensionFund();
            // The same Pending rows go to both submit steps. The NEST step splits them on
            // blnEnrolWorkers, while the Pension Sync step keeps only rows whose beneficiary type
            // is a Pension Sync one.
            dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable dtAEWorkersAndContributions = new dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable();
            // SqlException and every other exception are caught only to be rethrown, so a database
            // failure in any stage ends the whole run.
            try
            {
                // Get all transaction pension transactions ready for submission
                if (blPensionFund.GetAEWorkersAndContributionsByCompanyAndSubmissionStatus(vdrCompany.lngPKCompany, SubmissionStatus.Pending, ref dtAEWorkersAndContributions))
                {
                    /***********
                     * NEST
                     ***********/
                    if (!SubmitNESTSubmissions(vdrCompany, dtAEWorkersAndContributions, ref rlsBLLMessage))
                        blnReturn = false;

                    /**************
                     * Pension Sync
                     **************/
                    if (!SubmitPensionSyncSubmissions(vdrCompany, dtAEWorkersAndContributions, ref lsPensionSyncTransaction, ref rlsBLLMessage))
                        blnReturn = false;

                    /***********
                     * NEST Poll
                     ***********/
                    if (!PollNESTSubmissions(vdrCompany, vblnApproveForPayment, ref rlsBLLMessage))
                        blnReturn = false;

                    // Leave it for a short wait before polling Pension Sync, just to let the request through and the job to start.
                    System.Threading.Thread.Sleep(5000);

                    /*********************
                     * Pension Sync Poll
                     *********************/
                    if (!PollPensionSyncSubmissions(vdrCompany, lsPensionSyncTransaction, ref rlsBLLMessage))
                        blnReturn = false;
                }
                else
                    rlsBLLMessage.Add(new clsBLLMessage("No submissions due for " + vdrCompany.strCompanyName, clsEnum.enmMessageType.Information));
            }
            catch (SqlException eSQLex) { throw eSQLex; }
            catch (Exception ex) { throw ex; }

            // True when no stage failed. It is also true when the lookup found no Pending rows, in
            // which case only an Information message is added.
            return blnReturn;
        }

        /// <summary>
        /// Submits pending submissions to NEST via EnrolWorkers and UpdateContributions.
        /// </summary>
        /// <param name="vdrCompany">the company.</param>
        /// <param name="vdtAEWorkersAndContributions">the datatable of Auto Enrolled Workers and Contributions.</param>
        /// <param name="rlsBLLMessage">the collection of BLL messages.</param>
        /// <returns>a boolean - whether the submission to NEST worked or not.</returns>
        private bool SubmitNESTSubmissions(dstCompany.tblCompanyRow vdrCompany, dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable vdtAEWorkersAndContributions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Stays true when the company has no NEST pension fund, because the outer check then
            // skips the whole body without adding a message.
            bool blnReturn = true;
            string
                strEncryptedCredentials = "";
            int
                intBeneficiaryPK = 0;

            clsPensionFund
                blPensionFund = new clsPensionFund();
            eNestEnrolWorkers.clsNestEnrolWorkers
                blNestEnrolWorkers = new eNestEnrolWorkers.clsNestEnrolWorkers();
            eNestUpdateContributions.clsNestUpdateContributions
                blNestUpdateContributions = new eNestUpdateContributions.clsNestUpdateContributions();
            clsBeneficiary
                blBeneficiary = new clsBeneficiary();
            clsPaymentSource
                blPaymentSource = new clsPaymentSource();
            clsEncryption
                blEncryption = new clsEncryption();
            clsAccount
                blAccount = new clsAccount();
            dstPensionFund.tblPensionFundDataTable
                dtPensionFundsForCompany = new dstPensionFund.tblPensionFundDataTable();
            List<dstxAEWorkersAndContributions.vwAEWorkersAndContributionsRow>
                lsAEWorkersAndContributionsTo_EnrolWorkers = new List<dstxAEWorkersAndContributions.vwAEWorkersAndContributionsRow>(),
                lsAEWorkersAndContributionsTo_UpdateContributions = new List<dstxAEWorkersAndContributions.vwAEWorkersAndContributionsRow>();
            dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                dtAccountLogin = new dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable();
            dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
                drAccountLogin;
            dstBeneficiary.tblBeneficiaryDataTable
                dtBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();
            dstPaymentSource.tblPaymentSourceDataTable
                dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow
                drPaymentSource;

            try
            {
                // Gates the whole NEST submission on the company having a fund whose beneficiary
                // type is described as "NEST". Companies without one pass this stage as a success.
                if (blPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("NEST", vdrCompany.lngPKCompany, ref dtPensionFundsForCompany))
                {
                    // Get account login details 
                    if (blAccount.GetRowsByAccountTypeForCompany(vdrCompany.lngPKCompany, AccountType.NEST, ref dtAccountLogin))
                    {
                        // Only the first NEST login row is used. Any further NEST logins for the
                        // company are ignored.
                        drAccountLogin = (dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)dtAccountLogin.Rows[0];
                        // The credentials are encoded once here and reused for every EnrolWorkers
                        // and UpdateContributions call below.
                        strEncryptedCredentials = clsEncryption.EncodeUsernamePassword(drAccountLogin.strUsername, drAccountLogin.strPassword);

                        // Compare this to the auto enrolment workers
                        lsAEWorkersAndContributionsTo_EnrolWorkers = vdtAEWorkersAndContributions.Where(P => P.blnEnrolWorkers).ToList();
                        // Calls SubmitEnrolWorkers once per flagged row, using that row's tax week
                        // or month and pay frequency. A failed call sets the result to false, but
                        // the loop still tries the remaining rows.
                        foreach (dstxAEWorkersAndContributions.vwAEWorkersAndContributionsRow drEnrolWorkers in lsAEWorkersAndContributionsTo_EnrolWorkers)
                        {
                            if (!blNestEnrolWorkers.SubmitEnrolWorkers(drEnrolWorkers.lngTaxWM, vdrCompany.lngPKCompany, drEnrolWorkers.lngFKLUPayFrequency, strEncryptedCredentials, true, ref rlsBLLMessage))
                                blnReturn = false;
                        }

                        // Select all rows that are not for enrol workers
                        lsAEWorkersAndContributionsTo_UpdateContributions = vdtAEWorkersAndContributions.Where(P => !P.blnEnrolWorkers).ToList();
                        // The NEST beneficiary is looked up by name even when there are no
                        // contribution rows. A missing NEST beneficiary therefore fails this
                        // method even if only enrolment rows were pending.
                        intBeneficiaryPK = 0;
                        intBeneficiaryPK = blBeneficiary.GetBeneficiaryPKByBeneficiaryName("NEST");
                        // A key of zero or below is treated as "no NEST beneficiary" and sends
                        // control to the error branch.
                        if (intBeneficiaryPK > 0)
                        {
                            // The payment source lookup runs again for each contribution row, and
                            // the first returned source is used every time.
                            foreach (dstxAEWorkersAndContributions.vwAEWorkersAndContributionsRow drUpdateContributions in lsAEWorkersAndContributionsTo_UpdateContributions)
                            {
                                //Get the Payment Source
                                if (blPaymentSource.GetPaymentSourcesForNESTByCompany(vdrCompany.lngPKCompany, ref dtPaymentSource))
                                {
                                    // Takes row 0 as the payment source for NEST contributions.
                                    // Any further NEST payment sources for the company are not
                                    // used.
                                    drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.Rows[0];
                                    // Each contribution submission carries the row's period and
                                    // frequency, the chosen payment source, the NEST beneficiary
                                    // key and the shared credentials.
                                    if (!blNestUpdateContributions.SubmitUpdateContributions(drUpdateContributions.lngTaxWM, vdrCompany.lngPKCompany, drUpdateContributions.lngFKLUPayFrequency, drPaymentSource.lngPKPaymentSource, intBeneficiaryPK, strEncryptedCredentials, true, ref rlsBLLMessage))
                                        blnReturn = false;
                                }
                                else
                                {
                                    // The error is added once per contribution row. For example,
                                    // three contribution rows with no payment source produce three
                                    // identical messages.
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("No payment sources for a NEST beneficiary within company " + vdrCompany.strCompanyName, clsEnum.enmMessageType.Error));
                                }
                            }//foreach update contributions
                        }
                        else
                        {
                            // Reached only after enrolment rows have already been submitted, so
                            // those submissions stand even though the method then returns false.
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("No NEST beneficiary for company " + vdrCompany.strCompanyName, clsEnum.enmMessageType.Error));
                        }
                    }
                    else
                    {
                        // Without a NEST login, neither enrolment nor contribution rows are
                        // submitted.
                        blnReturn = false;
                        rlsBLLMessage.Add(new clsBLLMessage("No NEST login for company " + vdrCompany.strCompanyName, clsEnum.enmMessageType.Error));
                    }
                }
            }
            catch (Exception ex) { throw ex; }

            // False if any enrolment or contribution submission failed, or if a login, beneficiary
            // or payment source was missing.
            return blnReturn;
        }

        /// <summary>
        /// Submits pending submissions to Pension Sync.
        /// </summary>
        /// <param name="vdrCompany">the company.</param>
        /// <param name="vdtAEWorkersAndContributions">the datatable of the auto enrolled workers and contributions.</param>
        /// <param name="rlsPensionSyncTransaction">the list to add the pension sync transaction to.</param>
        /// <param name="rlsBLLMessage">the collection of BLL messages.</param>
        /// <returns>a boolean - whether the submission questions worked or not.</returns>
        private bool SubmitPensionSyncSubmissions(dstCompany.tblCompanyRow vdrCompany, dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable vdtAEWorkersAndContributions, ref List<PensionSyncTransaction> rlsPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set to false by a submit failure or an unconvertible beneficiary type. Rows held
            // back by the membership check or skipped as already pending leave it unchanged.
            bool blnReturn = true;

            // Recomputed for each row just before submission. It is then passed in both of the two
            // boolean arguments of the submit call.
            bool blnUseDevMode = false;
            int intTransactionID = 0;
            string strJobId = "";
            PensionSyncTransaction diPensionSyncTransaction;
            // Filled through a reference argument by the enum conversion, once per Pension Sync
            // row.
            PensionSyncDestination enmPensionSyncDestination = 0;
            // Declared outside the loop but assigned on every path that leads to a submission, so
            // a value from an earlier row is never the one used.
            PensionFileSubmissionType enmPensionFileSubmissionType = 0;
            clsEnumConversion blEnumConversion = new clsEnumConversion();
            ePensionSync.clsPensionSync blPensionSync = new ePensionSync.clsPensionSync();

            try
            {
                // Rows whose beneficiary type is not a Pension Sync one are skipped without a
                // message. Those rows are handled, if at all, by the NEST step.
                foreach (dstxAEWorkersAndContributions.vwAEWorkersAndContributionsRow drAEWorkersAndContributions in vdtAEWorkersAndContributions.Rows)
                {
                    //only for Pension Sync beneficiarys
                    if (blPensionSync.IsPensionSyncBeneficiary(drAEWorkersAndContributions.strBeneficiaryType))
                    {
                        // Get the correct enums
                        if (blEnumConversion.GetPensionSyncEnumFromDestination(drAEWorkersAndContributions.strBeneficiaryType, ref enmPensionSyncDestination))
                        { 
                            // Reset for each row so that the IDs returned for an earlier row
                            // cannot be reused for this row's submission.
                            strJobId = "";
                            intTransactionID = 0;
                            // A fresh, detached row acts as the receiving slot.
                            // IsPensionSyncTransactionPendingForPayPeriod replaces it with the
                            // stored transaction row when one is pending.
                            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
                            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = dtPensionSyncTransaction.NewtblPensionSyncTransactionRow();
                            int intCondition = 0;

                            // Do we have a pending transaction
                            if (IsPensionSyncTransactionPendingForPayPeriod(vdrCompany.lngPKCompany, drAEWorkersAndContributions.lngFKLUPayFrequency, drAEWorkersAndContributions.lngTaxWM, enmPensionSyncDestination, ref drPensionSyncTransaction))
                            {
                                // When a transaction is already pending for this company, period
                                // and frequency, no new file is sent. Its job status is checked
                                // once instead.
                                intTransactionID = drPensionSyncTransaction.lngPKPensionSyncTransaction;

                                // The result of this status check is not tested. A pending job
                                // therefore never turns the return value false, and it is not
                                // added to the list for later polling.
                                blPensionSync.GetPensionSyncJobStatus(intTransactionID, drPensionSyncTransaction.strJobId, ref intCondition, ref rlsBLLMessage);
                            }
                            else
                            {
                                //identify the files to submit
                                if (enmPensionSyncDestination == PensionSyncDestination.NOW || enmPensionSyncDestination == PensionSyncDestination.NOW_BACS)
                                {
                                    // The NOW and NOW_BACS destinations take separate files,
                                    // membership for enrolment rows and contributions otherwise.
                                    // Every other destination takes one combined membership and
                                    // contributions file.
                                    if (drAEWorkersAndContributions.blnEnrolWorkers)
                                        enmPensionFileSubmissionType = PensionFileSubmissionType.PayPeriodMemberShip;
                                    else
                                        enmPensionFileSubmissionType = PensionFileSubmissionType.PayPeriodContributions;
                                }
                                else
                                { enmPensionFileSubmissionType = PensionFileSubmissionType.PayPeriodMembershipAndContributions; }

                                // For destinations other than NOW and NOW_BACS, enrolment rows are
                                // skipped and the combined file is sent from the contribution row.
                                // For example, a combined-file destination with an enrolment row
                                // and a contribution row for period 12 submits one file, triggered
                                // by the contribution row.
                                if (enmPensionSyncDestination == PensionSyncDestination.NOW || enmPensionSyncDestination == PensionSyncDestination.NOW_BACS || !drAEWorkersAndContributions.blnEnrolWorkers)
                                {
                                    // Check the Dev Mode flag in case we are still in test
                                    if (blPensionSync.IsDeveloperMode())
                                    { blnUseDevMode = true; }
                                    else
                                    { blnUseDevMode = false; }

                                    // Only the separate contributions file used by NOW and
                                    // NOW_BACS is held back by an outstanding membership file. The
                                    // combined file is never held back.
                                    if (enmPensionFileSubmissionType == PensionFileSubmissionType.PayPeriodContributions)
                                    {
                                        // Do we have a membership file still outstanding? If so, hold the contributions file back
                                        if (DoesUnsentMembershipFileExist(drAEWorkersAndContributions, vdtAEWorkersAndContributions))
                                        {
                                            // The contributions file waits for a later run. This
                                            // loop does not change row statuses in the table, so
                                            // an enrolment row for the same period that is still
                                            // in the table holds the contributions file back even
                                            // if its membership file was sent earlier in this
                                            // loop.
                                            rlsBLLMessage.Add(new clsBLLMessage("A Membership Submission is already in progress for " + vdrCompany.strCompanyName + ". Once this submission has been processed, the Contributions file for period " + drAEWorkersAndContributions.lngTaxWM.ToString() + " can be submitted.", clsEnum.enmMessageType.Warning));
                                            // Moves to the next row without submitting and without
                                            // setting the result to false.
                                            continue;
                                        }
                                    }

                                    //submit the file
                                    if (blPensionSync.SubmitMembershipAndContributionsToPensionSync(vdrCompany.lngPKCompany, drAEWorkersAndContributions.lngTaxWM, drAEWorkersAndContributions.lngFKLUPayFrequency, drAEWorkersAndContributions.lngFKBeneficiary, enmPensionSyncDestination, enmPensionFileSubmissionType, drAEWorkersAndContributions.lngFKPensionFund, blnUseDevMode, blnUseDevMode, ref intTransactionID, ref strJobId, ref rlsBLLMessage))
                                    {
                                        // Records the job so that PollPensionSyncSubmissions can
                                        // track it after the NEST poll.
                                        diPensionSyncTransaction = new PensionSyncTransaction();
                                        diPensionSyncTransaction.strJobID = strJobId;
                                        diPensionSyncTransaction.intTransactionID = intTransactionID;

                                        rlsPensionSyncTransaction.Add(diPensionSyncTransaction);
                                    }
                                    else
                                    {
                                        // No message is added here. Any explanation of the failure
                                        // comes from the submit call through the shared message
                                        // list.
                                        blnReturn = false;
                                    }                                
                                }
                            }
                        }
                        else
                        {
                            // The row's beneficiary type passed the Pension Sync check but could
                            // not be mapped to a destination enum, so nothing is submitted for it.
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("Could not convert beneficiary type to Pension Sync destination for company " + vdrCompany.strCompanyName, clsEnum.enmMessageType.Error));
                        }
                    }
                }
            }
            catch (Exception ex) { throw ex; }

            // False if any submission failed or any beneficiary type could not be converted.
            return blnReturn;
        }

        /// <summary>
        /// Whether there's a membership file that still needs to be sent/paid for.
        /// </summary>
        /// <param name="drAEWorkersAndContributions">the row of Auto Enrolment Workers and Contributions currently being actioned.</param>
        /// <param name="dtAEWorkersAndContributions">the rows of Auto Enrolment Workers and Contributions for the company.</param>
        /// <returns></returns>
        private bool DoesUnsentMembershipFileExist(dstxAEWorkersAndContributions.vwAEWorkersAndContributionsRow drAEWorkersAndContributions, dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable dtAEWorkersAndContributions)
        {
            // Searches the caller's in-memory table rather than the database, so it only sees rows
            // loaded for this run.
            int intRowCount;

            // A matching row must be an enrolment row for the same company, tax period, pension
            // fund and pay frequency as the current row, with any status other than Successful.
            intRowCount = dtAEWorkersAndContributions.Where(p => 
                p.lngPKCompany == drAEWorkersAndContributions.lngPKCompany &&
                p.lngTaxWM == drAEWorkersAndContributions.lngTaxWM && 
                p.lngFKPensionFund == drAEWorkersAndContributions.lngFKPensionFund &&
                p.lngFKLUPayFrequency == drAEWorkersAndContributions.lngFKLUPayFrequency && 
                p.blnEnrolWorkers && 
                p.lngenmSubmissionStatus != (int)SubmissionStatus.Successful &&
                p.lngenmSubmissionStatus != (int)SubmissionStatus.Successful).Count();

            // True when at least one such enrolment row exists. A single match is enough to hold
            // back the contributions file.
            return (intRowCount > 0);
        }

        /// <summary>
        /// Checks to see if the Pension Sync Data row is Pending or not, but check for Weekly/2-Weekly/4-Weekly just in case set 
        /// Weekly is returned.  
        /// </summary>
        /// <param name="vintPKCompany">the PK for company.</param>
        /// <param name="vintPKLUPayFrequency">the PK for Pay Frequency.</param>
        /// <param name="vintPayPeriod">the current pay period.</param>
        /// <param name="venmPensionSyncDestination">the Pension Sync Destination.</param>
        /// <param name="rdrPensionSyncTransaction">the location where to returned matching data rows.</param>
        /// <returns>a boolean - whether it's Pending or not.</returns>
        private bool IsPensionSyncTransactionPendingForPayPeriod(int vintPKCompany, int vintPKLUPayFrequency, int vintPayPeriod, PensionSyncDestination venmPensionSyncDestination, ref dstPensionSyncTransaction.tblPensionSyncTransactionRow rdrPensionSyncTransaction)
        {
            // Set from the lookups below. When it ends true, row 0 of the result table is copied
            // into the reference argument.
            bool blnReturn = true;
            // Filled from the pay frequency key. In the NOW branch it is then overwritten by each
            // of the three frequency lookups.
            PayFrequency enmPayFrequency = 0;
            clsPensionSyncTransaction blPensionSyncTransaction = new clsPensionSyncTransaction();
            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            clsPayFrequency blPayFrequency = new clsPayFrequency();
            clsLUPayFrequency blLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // Converts the row's pay frequency key to the enum used both for the weekly-group
                // test and for the single query in the else branch.
                blLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vintPKLUPayFrequency);

                // If Now pension sync this may be 2 or 4 weekly, but it will all bundle as weekly.  So check to see if a transaction exists in the same period for any of these
                if (venmPensionSyncDestination == PensionSyncDestination.NOW && (enmPayFrequency == PayFrequency.PayFrequencyWeekly || enmPayFrequency == PayFrequency.PayFrequency2Weekly || enmPayFrequency == PayFrequency.PayFrequency4Weekly))
                {
                    // In this branch, a pending transaction under any of the Weekly, 2-weekly or
                    // 4-weekly frequencies counts as pending for this period.
                    blnReturn = false;

                    // Each lookup overwrites enmPayFrequency and queries that frequency with the
                    // same period number. For example, a 4-weekly row for period 12 is treated as
                    // pending if a Weekly transaction for period 12 is pending.
                    blPayFrequency.GetPayFrequencyEnumFromDescription("Weekly", true, ref enmPayFrequency);
                    // All three queries fill the same table. The row returned at the end is
                    // whatever sits at index 0 after them, not necessarily the transaction for the
                    // row's own frequency.
                    if (blPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(vintPKCompany, vintPayPeriod, (int)enmPayFrequency, ref dtPensionSyncTransaction))
                        blnReturn = true;

                    blPayFrequency.GetPayFrequencyEnumFromDescription("2-weekly", true, ref enmPayFrequency);
                    if (blPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(vintPKCompany, vintPayPeriod, (int)enmPayFrequency, ref dtPensionSyncTransaction))
                        blnReturn = true;

                    blPayFrequency.GetPayFrequencyEnumFromDescription("4-weekly", true, ref enmPayFrequency);
                    if (blPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(vintPKCompany, vintPayPeriod, (int)enmPayFrequency, ref dtPensionSyncTransaction))
                        blnReturn = true;
                }
                else
                {
                    // NOW_BACS and every other destination are matched only on the row's own pay
                    // frequency. This branch is not grouped the way NOW is.
                    blnReturn = blPensionSyncTransaction.GetPendingPensionSyncTransactionByCompanyPayPeriod(vintPKCompany, vintPayPeriod, (int)enmPayFrequency, ref dtPensionSyncTransaction);
                }

                // If we have a return row, let's put it in the variable we pass by reference.
                if (blnReturn)
                    rdrPensionSyncTransaction = dtPensionSyncTransaction[0];
            }
            catch (Exception ex) { blnReturn = false; throw ex; }

            // A thrown exception sets false before being rethrown, so the caller sees the
            // exception rather than a false result.
            return blnReturn;
        }
     
        /// <summary>
        /// Used to retrieve new users or updates to users that are present within the NEST website.
        /// </summary>
        /// <param name="vdrCompany">the company.</param>
        /// <param name="rlsBLLMessage">the list of messages to display back to the user.</param>
        /// <returns>a boolean - whether the retrieval process worked or not.</returns>
        public bool RetrieveUpdatesFromPensionProvider(dstCompany.tblCompanyRow  vdrCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Overwritten by the fund lookup, then by each retrieval call and by the two final
            // warnings. The value returned reflects the last of these to run, not all of them.
            bool
                blnReturn = true;
            // Filled with the Pension Sync destination code for each fund that needs one, and
            // reused across funds.
            string
                strPensionSyncDestination = "";

            clsBLLMessage
                blBLLMessage = new clsBLLMessage();
            clsPensionFund
                blPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable
                dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            clsBeneficiary
                blBeneficiary = new clsBeneficiary();
            dstBeneficiary.tblBeneficiaryDataTable
                dtBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();
            clsBeneficiaryType
                blBeneficiaryType = new clsBeneficiaryType();
            dstBeneficiaryType.tblBeneficiaryTypeDataTable
                dtBeneficiaryType = new dstBeneficiaryType.tblBeneficiaryTypeDataTable();
            clsEnumConversion blEnumConversion = new clsEnumConversion();

            try
            {
                // When the company has no pension funds, the block below is skipped. The method
                // then returns this lookup's result with no message.
                blnReturn = blPensionFund.GetRowsByFKCompany(vdrCompany.lngPKCompany, ref dtPensionFund);

                // Foreach pension fund, retrieve the data.
                if (dtPensionFund.Rows.Count > 0)
                {
                    // Only funds marked both as the default auto-enrolment pension and as using
                    // the provider API are processed. Other funds fall through to the table
                    // clearing below.
                    foreach (dstPensionFund.tblPensionFundRow drPensionFund in dtPensionFund.Rows)
                    {
                        //only for Auto Enrolment Schemes and available Provider
                        if (drPensionFund.blnDefaultAEPension && drPensionFund.blnUsePensionProviderAPI)
                        {
                            // The provider record linked to the fund is loaded. Its first row
                            // supplies the type key and the name used in messages.
                            if (blBeneficiary.GetBeneficiaryRow(drPensionFund.lngFKBeneficiary, ref dtBeneficiary))
                            {
                                // The provider type decides which retrieval runs: the "NEST"
                                // description, the blnPensionSync flag, both, or neither.
                                if (blBeneficiaryType.GetBeneficiaryTypeRow(dtBeneficiary[0].lngFKBeneficiaryType, ref dtBeneficiaryType))
                                {
                                    // Check if scheme ref is supplied.
                                    if ((drPensionFund.strSchemeRef == "" || drPensionFund.strSchemeRef == null) && (dtBeneficiaryType[0].strBeneficiaryType == "NEST" || dtBeneficiaryType[0].blnPensionSync))
                                    {
                                        // A missing or empty scheme reference blocks retrieval
                                        // only for NEST and Pension Sync types. The error is
                                        // reported but does not change the return value.
                                        blBLLMessage = new clsBLLMessage();
                                        blBLLMessage.MessageTitle = "Not Found";
                                        blBLLMessage.MessageDescription = "Scheme Reference needs to be supplied for this company.";
                                        blBLLMessage.MessageLocation = "Company: " + vdrCompany.strCompanyName + " | Pension Fund: " + drPensionFund.strPensionFundName;
                                        blBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                                        rlsBLLMessage.Add(blBLLMessage);
                                    }
                                    else
                                    {
                                        // Check if NEST.
                                        if (dtBeneficiaryType[0].strBeneficiaryType == "NEST")
                                        {
                                            // Retrieve the updates from NEST.
                                            blnReturn = RetrieveNESTUpdates(vdrCompany, drPensionFund.strSchemeRef, ref rlsBLLMessage);
                                        }

                                        // Check if Pension Sync.
                                        if (dtBeneficiaryType[0].blnPensionSync)
                                        {
                                            // Convert Provider to Destination code, and retrieve the updates from Pension Sync.
                                            if (blEnumConversion.GetPensionSyncDestinationCodeConstantFromDestinationConstant(dtBeneficiaryType[0].strBeneficiaryType, ref strPensionSyncDestination))
                                            {
                                                // Retrieve the updates from Pension Sync.
                                                blnReturn = RetrievePensionSyncUpdates(vdrCompany, drPensionFund.strSchemeRef, strPensionSyncDestination, ref rlsBLLMessage);
                                            }
                                            else
                                            {
                                                // Conversion failed, so no Pension Sync retrieval
                                                // runs for this fund. The error does not change the
                                                // return value.
                                                blBLLMessage = new clsBLLMessage();
                                                blBLLMessage.MessageTitle = "Not Found";
                                                blBLLMessage.MessageDescription = "Unable to convert Pension Provider to a Destination Code.";
                                                blBLLMessage.MessageLocation = "Company: " + vdrCompany.strCompanyName + " | Provider: " + dtBeneficiary[0].strBeneficiary;
                                                blBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                                                rlsBLLMessage.Add(blBLLMessage);
                                            }
                                        }
                                    }
                                }
                                else
                                {
                                    // The provider exists but its type could not be loaded, so
                                    // neither retrieval runs for this fund.
                                    blBLLMessage = new clsBLLMessage();
                                    blBLLMessage.MessageTitle = "Not Found";
                                    blBLLMessage.MessageDescription = "Unable to find pension provider type.";
                                    blBLLMessage.MessageLocation = "Company: " + vdrCompany.strCompanyName + " | Provider: " + dtBeneficiary[0].strBeneficiary;
                                    blBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                                    rlsBLLMessage.Add(blBLLMessage);
                                }
                            }
                            else
                            {
                                // The fund's provider key did not resolve to a provider, so this
                                // fund is reported and skipped.
                                blBLLMessage = new clsBLLMessage();
                                blBLLMessage.MessageTitle = "Not Found";
                                blBLLMessage.MessageDescription = "Unable to find pension provider linked to pension.";
                                blBLLMessage.MessageLocation = "Company: " + vdrCompany.strCompanyName + " | Pension: " + drPensionFund.strPensionFundName;
                                blBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                                rlsBLLMessage.Add(blBLLMessage);
                            }
                        }
                        // Both tables are cleared after each fund so that the row 0 read for the
                        // next fund comes from that fund's own lookups.
                        dtBeneficiary.Clear();
                        dtBeneficiaryType.Clear();
                    }

                    // Check if any of the pension funds are auto enrol and are flagged to use the provider API
                    if (dtPensionFund.Where(a => a.blnDefaultAEPension == true).Count() == 0)
                    {
                        // Checked over all funds after the loop, separately from the API check
                        // below. For example, one auto-enrolment fund without the API flag plus
                        // one non-auto-enrolment fund with it passes both checks, yet nothing is
                        // retrieved.
                        blBLLMessage = new clsBLLMessage();
                        blBLLMessage.MessageTitle = "Not Found";
                        blBLLMessage.MessageDescription = "Could not find an auto enrolment scheme in company.";
                        blBLLMessage.MessageLocation = "Company: " + vdrCompany.strCompanyName;
                        blBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                        rlsBLLMessage.Add(blBLLMessage);
                        blnReturn = false;
                    }
                    if (dtPensionFund.Where(a => a.blnUsePensionProviderAPI == true).Count() == 0)
                    {
                        // Raised when no fund at all has the provider API flag. Like the check
                        // above, it forces a false return even if a retrieval succeeded.
                        blBLLMessage = new clsBLLMessage();
                        blBLLMessage.MessageTitle = "Not Found";
                        blBLLMessage.MessageDescription = "Could not find an auto enrolment scheme with 'Use Pension Provider API' enabled.";
                        blBLLMessage.MessageLocation = "Company: " + vdrCompany.strCompanyName;
                        blBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                        rlsBLLMessage.Add(blBLLMessage);
                        blnReturn = false;
                    }
                }
            }
            catch (Exception ex) { blnReturn = false; throw ex; }
            
            // True or false as described at the top of the method. The individual retrieval
            // failures are detailed in the message list.
            return blnReturn;
        }

        private bool RetrievePensionSyncUpdates(dstCompany.tblCompanyRow vdrCompany, string vstrEmployerId, string vstrPensionSyncDestination, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Delegates the call to Pension Sync, which receives the company key, the employer ID
            // and the destination code. The result is returned unchanged unless an exception is
            // rethrown.
            bool
                blnReturn = true;

            ePensionSync.clsPensionSync
                blPensionSync = new ePensionSync.clsPensionSync();

            try
            {
                // The employer ID here is the fund's scheme reference supplied by
                // RetrieveUpdatesFromPensionProvider.
                blnReturn = blPensionSync.GetWorkerInstructionUpdatesFromPensionSync(vdrCompany.lngPKCompany, vstrEmployerId, vstrPensionSyncDestination, ref rlsBLLMessage);
            }
            catch (Exception ex) { blnReturn = false; throw ex; }

            return blnReturn;
        }

        private bool RetrieveNESTUpdates(dstCompany.tblCompanyRow vdrCompany, string vstrEmployerReference, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // False when no NEST login is found or when any of the three NEST calls below fails. A
            // failing call does not prevent the later calls.
            bool
                blnReturn = true;
            string
                strLogin = "";

            clsBLLMessage
                blBLLMessage = new clsBLLMessage();
            eNestRetrieveCurrentSetupDetails.clsNestRetrieveCurrentSetupDetails
                blNestRetrieveCurrentSetupDetails = new eNestRetrieveCurrentSetupDetails.clsNestRetrieveCurrentSetupDetails();
            eNestRetrieveMemberNotifiedStoppedContributions.NESTRetrieveMemberNotifiedStoppedContributions
                blNestRetrieveMemberNotifiedStoppedContributions = new eNestRetrieveMemberNotifiedStoppedContributions.NESTRetrieveMemberNotifiedStoppedContributions();
            eNestRetrieveOptOuts.clsRetrieveOptOuts
                blNestRetrieveOptOuts = new eNestRetrieveOptOuts.clsRetrieveOptOuts();
            eNestRetrieveSchedules.clsNESTRetrieveSchedules
                blNestRetrieveSchedules = new eNestRetrieveSchedules.clsNESTRetrieveSchedules();
            clsEncryption
                blEncryption = new clsEncryption();
            clsAccount
                blAccount = new clsAccount();
            dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                dtAccountLogin = new dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable();

            try
            {
                // Get account login details 
                blnReturn = blAccount.GetRowsByAccountTypeForCompany(vdrCompany.lngPKCompany, AccountType.NEST, ref dtAccountLogin);
                // Without NEST credentials none of the NEST services is called, and an error
                // message is added instead.
                if (blnReturn)
                {
                    // Only the first NEST login row is used, encoded once for all three service
                    // calls.
                    strLogin = clsEncryption.EncodeUsernamePassword(dtAccountLogin[0].strUsername, dtAccountLogin[0].strPassword);

                    // Call the web service for the current setup
                    if (!blNestRetrieveCurrentSetupDetails.RetrieveCurrentSetupDetails(strLogin, vstrEmployerReference, vdrCompany.lngPKCompany, true, true, ref rlsBLLMessage))
                        blnReturn = false;

                    // For retrieving new members and opt out members, we need to set a start and end date. The end date is today, and the start
                    //  date is either 6 weeks ago, or the last time we updated the information.
                    DateTime
                        dtmLastUpdate = vdrCompany.dtmLastSyncedWithPensionProvider; // this is the last time it was updated
                    // A last-sync date at or before the default column value counts as "never
                    // synced". For example, a company that has never synced, run on a given day,
                    // asks for the 42 days before that day up to that day.
                    if (dtmLastUpdate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                        dtmLastUpdate = DateTime.Now.AddDays(-42).Date; // 6 weeks ago

                    // Call the web service for members who have stopped contributions
                    if (!blNestRetrieveMemberNotifiedStoppedContributions.RetrieveStoppedContributions(strLogin, dtmLastUpdate, DateTime.Now.Date, vdrCompany.lngPKCompany, true, true, ref rlsBLLMessage))
                        blnReturn = false;

                    // Call the web service for members who have opted out
                    if (!blNestRetrieveOptOuts.RetrieveOptOuts(strLogin, dtmLastUpdate, DateTime.Now.Date, vdrCompany.lngPKCompany, true, true, ref rlsBLLMessage))
                        blnReturn = false;
                }
                else
                {
                    // Reuses the message object created at the top of the method, since this is
                    // the only place in the method that adds it.
                    blBLLMessage.MessageTitle = "Not Found";
                    blBLLMessage.MessageDescription = "Unable to find NEST account credentials.";
                    blBLLMessage.MessageLocation = vdrCompany.strCompanyName;
                    blBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLMessage.Add(blBLLMessage);
                }
            }
            catch (Exception ex) { blnReturn = false; throw ex; }

            // False when the login is missing or when any NEST retrieval call failed.
            return blnReturn;
        }

        /// <summary>
        /// Polls the pending Submissions to NEST via EnrolWorkers and UpdateContributions.
        /// </summary>
        /// <param name="vdrCompany">the company.</param>
        /// <param name="vblnApproveForPayment">whether the user has set an indicator to automatically approve the submissions.</param>
        /// <param name="rlsBLLMessage">the collection of BLL messages.</param>
        /// <returns>a boolean - whether the polling to NEST worked or not.</returns>
        private bool PollNESTSubmissions(dstCompany.tblCompanyRow vdrCompany, bool vblnApproveForPayment, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Stays true when the company has no NEST pension fund, because the outer check then
            // skips the body without a message.
            bool
                blnReturn = true;
            string
                strEncryptedCredentials = "";
            
            clsPensionFund
                blPensionFund = new clsPensionFund();
            eNestEnrolWorkers.clsNestEnrolWorkers
                blNestEnrolWorkers = new eNestEnrolWorkers.clsNestEnrolWorkers();
            eNestUpdateContributions.clsNestUpdateContributions
                blNestUpdateContributions = new eNestUpdateContributions.clsNestUpdateContributions();
            eNESTApproveForPayment.clsNESTApproveForPayment 
                blNESTApproveForPayment = new eNESTApproveForPayment.clsNESTApproveForPayment();
            clsAccount
                blAccount = new clsAccount();
            clsEncryption 
                blEncryption = new clsEncryption();
            clsNestTransaction
                blNestTransaction = new clsNestTransaction();
            dstPensionFund.tblPensionFundDataTable
                dtPensionFundsForCompany = new dstPensionFund.tblPensionFundDataTable();
            dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable
                dtAccountLogin = new dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable();
            dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow
                drAccountLogin;
            dstNestTransaction.tblNestTransactionDataTable
                dtNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();

            try
            {
                // The same NEST fund test used by SubmitNESTSubmissions. Companies without a NEST
                // fund skip NEST polling as a success.
                if (blPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("NEST", vdrCompany.lngPKCompany, ref dtPensionFundsForCompany))
                {
                    // Get account login details 
                    if (blAccount.GetRowsByAccountTypeForCompany(vdrCompany.lngPKCompany, AccountType.NEST, ref dtAccountLogin))
                    {
                        // Only the first NEST login row is used. The encoded credentials are
                        // shared by every poll and approval call below.
                        drAccountLogin = (dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow)dtAccountLogin.Rows[0];
                        strEncryptedCredentials = clsEncryption.EncodeUsernamePassword(drAccountLogin.strUsername, drAccountLogin.strPassword);

                        // Poll EnrolWorkers
                        if (blNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(vdrCompany.lngPKCompany, NESTSubmissionType.EnrolWorkers, NESTSubmissionStatus.Pending, ref dtNestTransaction))
                        {
                            // foreach transaction row, pass through the acknowledgement and credentials, and if specified, test mode.
                            foreach (dstNestTransaction.tblNestTransactionRow drNestTransaction in dtNestTransaction)
                            {
                                // Polls each stored EnrolWorkers acknowledgement that is still
                                // Pending. A failed poll sets the result to false and the loop
                                // continues with the next acknowledgement.
                                if (!blNestEnrolWorkers.PollEnrolWorkers(drNestTransaction.lngAcknowledgementId, strEncryptedCredentials, false, true, ref rlsBLLMessage))
                                    blnReturn = false;
                            }
                        }

                        // Poll UpdateContributions
                        dtNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();
                        // The table was replaced with a new one just above, so the EnrolWorkers
                        // rows from the first query are not iterated again here.
                        if (blNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(vdrCompany.lngPKCompany, NESTSubmissionType.Contributions, NESTSubmissionStatus.Pending, ref dtNestTransaction))
                        {
                            // foreach transaction row, pass through the acknowledgement and credentials, and if specified, test mode.
                            foreach (dstNestTransaction.tblNestTransactionRow drNestTransaction in dtNestTransaction)
                            {
                                // Polls each stored Pending contributions acknowledgement.
                                // Approval is attempted only when this poll reports success.
                                if (!blNestUpdateContributions.PollUpdateContributions(drNestTransaction.lngAcknowledgementId, strEncryptedCredentials, false, true, ref rlsBLLMessage))
                                {
                                    blnReturn = false;
                                }
                                else
                                {
                                    // Submit APP with approve for payment
                                    if (vblnApproveForPayment)
                                    {
                                        // Runs only when the caller asked for automatic approval.
                                        // The payment approval is submitted against the same
                                        // acknowledgement ID that was just polled.
                                        if (!blNESTApproveForPayment.SubmitApproveForPaymentUsingAknowledgementID(drNestTransaction.lngAcknowledgementId, strEncryptedCredentials, ref rlsBLLMessage))
                                            blnReturn = false;
                                    }
                                }
                            }
                        }
                    }
                    else
                    {
                        // Without a NEST login, no pending NEST transaction is polled.
                        blnReturn = false;
                        rlsBLLMessage.Add(new clsBLLMessage("No NEST login for company " + vdrCompany.strCompanyName, clsEnum.enmMessageType.Error));
                    }
                }
            }
            catch (SqlException eSQLex) { throw eSQLex; }
            catch (Exception ex) { throw ex; }

            // False if any poll or approval failed, or if the NEST login was missing.
            return blnReturn;
        }

        /// <summary>
        /// Polls the pending Submissions to Pension Sync questions Pending transactions.
        /// </summary>
        /// <param name="vdrCompany">The company.</param>
        /// <param name="vlsPensionSyncTransaction">the list of pending transactions to poll.</param>
        /// <param name="rlsBLLMessage">the collection of BLL messages.</param>
        /// <returns>a boolean - whether the polling to Pension Sync worked or not.</returns>
        private bool PollPensionSyncSubmissions(dstCompany.tblCompanyRow vdrCompany, List<PensionSyncTransaction> vlsPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set to false only when the last status check of some job returns false. A job that
            // is still below 100 percent after the attempts run out does not set it.
            bool 
                blnReturn = true;
            // Both counters are reset for each job, so every job gets its own attempt budget.
            int 
                intPercentageComplete = 0,
                intCount = 0;
            bool
                blnPending = true;
            ePensionSync.clsPensionSync 
                blPensionSync = new ePensionSync.clsPensionSync();

            try
            {
                // An empty list means no file was submitted in this run, so nothing is polled and
                // the method returns true.
                if (vlsPensionSyncTransaction.Count > 0)
                {
                    foreach (PensionSyncTransaction diPensionSyncTransaction in vlsPensionSyncTransaction)
                    {
                        // Reset before each job so that the values left by the previous job do not
                        // end this job's loop early.
                        blnPending = true;
                        intPercentageComplete = 0;
                        intCount = 0;

                        // Loop while the job is still pending and not complete, for a limited number of attempts
                        while (intCount <= 5 && blnPending != false && intPercentageComplete < 100)
                        {
                            // The status call returns whether the job is still valid and pending,
                            // and passes back the percentage complete through the reference
                            // argument.
                            blnPending = blPensionSync.GetPensionSyncJobStatus(diPensionSyncTransaction.intTransactionID, diPensionSyncTransaction.strJobID, ref intPercentageComplete, ref rlsBLLMessage);
                            // Waits 5 seconds after every check, including the last. A job that
                            // never completes costs about 30 seconds plus the call time.
                            Thread.Sleep(5000);
                            intCount++;
                        }

                        // Only the outcome of the final check counts. A job that reached 100
                        // percent on its last check passes.
                        if (!blnPending)
                            blnReturn = false;
                    }
                }
            }
            catch (SqlException eSQLex) { throw eSQLex; }
            catch (Exception ex) { throw ex; }

            // False if any job's final status check returned false.
            return blnReturn;
        }

        /// <summary>
        /// Convert an AutoEnrolmentCategory enum into the equivalent string in the Peoples library.
        /// </summary>
        /// <param name="venmAECategory">The AutoEnrolmentCategory enum to be converted into a string</param>
        /// <param name="rstrPeoplesCategory">ByRef string (ie: "Eligible", "Entitled", "Non Eligible", "Not Applicable", "Not Known)</param>
        /// <returns> Boolean - whether the conversion worked or not</returns>
        internal bool ConvertAECategoryToPeoplesPension(AutoEnrolmentCategory venmAECategory, ref string rstrPeoplesCategory)
        {
            // Never set to false, so the method always reports success. Unlisted categories fall
            // to the default.
            bool blnReturn = true;

            try
            {
                // Maps each auto-enrolment category to a fixed label. NotYetAssessed and any value
                // without its own case both become "Not Known".
                switch (venmAECategory)
                {
                    case AutoEnrolmentCategory.EligibleJobholder:
                        rstrPeoplesCategory = "Eligible";
                        break;
                    case AutoEnrolmentCategory.EntitledWorker:
                        rstrPeoplesCategory = "Entitled";
                        break;
                    case AutoEnrolmentCategory.NonEligibleJobholder:
                        rstrPeoplesCategory = "Non Eligible";
                        break;
                    case AutoEnrolmentCategory.NotYetAssessed:
                        rstrPeoplesCategory = "Not Known";
                        break;
                    // A plain Worker is reported as "Not Applicable" rather than as a named
                    // category.
                    case AutoEnrolmentCategory.Worker:
                        rstrPeoplesCategory = "Not Applicable";
                        break;
                    default:
                        rstrPeoplesCategory = "Not Known";
                        break;
                }
            }
            catch (Exception ex) { throw ex; }

            return blnReturn;
        }
        
        /// <summary>
        /// Sets the Auto Enrolment Submissions to Submitted. This is because they have not been submitted to a pension provider.
        /// </summary>
        /// <param name="vlngFKCompany">PK of the Company</param>
        /// <returns></returns>
        public bool SetAESubmissionsToSubmittedByCompany(int vlngFKCompany)
        {
            // True only when both status updates succeed.
            bool blnReturn = true;
            // Pay contribution statuses are updated first, and only then the auto-enrolment
            // history.
            clsPay blPay = new clsPay();
            clsAutoEnrolHistory blAutoEnrolHistory = new clsAutoEnrolHistory();

            try
            {
                // Despite the method name, both updates set the status to Successful. The history
                // update runs only after the pay update has returned true.
                if (blPay.UpdatePensionContributionSubmissionStatusByCompany(vlngFKCompany, SubmissionStatus.Successful))
                {
                    // Update the Date Submitted even though there's no submission (Submit To is Excel/CSV)
                    blnReturn = blAutoEnrolHistory.UpdateAEHistorySubmissionStatusByCompany(vlngFKCompany, SubmissionStatus.Successful);
                }
                else
                {
                    // The pay update failed, so the history update is not attempted.
                    blnReturn = false;
                }

            }
            catch (Exception ex) { throw ex; }

            return blnReturn;
        }

        /// <summary>
        /// Sets the AutoEnrolment Letter Actioned before we send the Excel/CSV download.
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <returns></returns>
        public bool SetAELettersToActionedByCompany(int vlngFKCompany)
        {
            // Returns whatever the history update reports.
            bool blnReturn = true;

            clsAutoEnrolHistory blAutoEnrolHistory = new clsAutoEnrolHistory();

            try
            {
                // Marks the company's auto-enrolment letter history as Actioned. This is the only
                // step in the method.
                blnReturn = blAutoEnrolHistory.UpdateAEHistoryLetterStatusByCompany(vlngFKCompany, LetterStatus.Actioned);

            }
            catch (Exception ex) { throw ex; }

            return blnReturn;
        }
    }
}
