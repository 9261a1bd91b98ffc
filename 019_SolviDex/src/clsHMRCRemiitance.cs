using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Datasets = DORVAVO.Datasets;

namespace SolviDex
{
    /// <summary>
    /// Recalculates the employment allowance for each company and tax month so that the running
    /// total never goes past the annual cap of 3000. It saves each month's EOY total row as it
    /// goes.
    /// </summary>
    internal class clsHMRCRemiitance
    {
        #region "Public Methods"

        /// <summary>
        /// <para type="description">Calculate Employment Allowance.</para>
        /// </summary>
        /// <param name="vintStartPayPeriod">Process Pay Period.</param>
        /// <param name="vintEndPayPeriod">Process Pay Period Number,.</param>
        /// <param name="rlsBLLError">BLL Message to return to the screen.</param>
        /// <returns>True/False - The Employment Allowance totals were saved.</returns>
        // Report Group: HMRC
        public bool CalculateEmploymentAllowance(int vintStartPayPeriod, int vintEndPayPeriod, int vintFKUser, ref List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // Variables
            bool blnSuccessEmploymentAllowance = true;
            var dstEmploymentAllowanceTotals = new Datasets.Extended.dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable();
            var bllCompany = new BRASAVEL.clsCompany();
            var dstCompany = new Datasets.Standard.dstCompany.tblCompanyDataTable();
            Datasets.Standard.dstCompany.tblCompanyRow drCompany;
            var bllEOYTotal = new BRASAVEL.clsEOYTotal();
            var dsttblEOYTotal = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            Datasets.Standard.dstEOYTotal.tblEOYTotalRow drtblEOYToal;
            double dblBFEmpAllowance = 0;

            int intUpdateCount = 0;

            // Employment Allowance variables
            int lngLastFKCompany = 0;
            double dblEAOutstandingLiability = 0;
            double dblCumulativeEmpAllowance = 0;
            bool boolCompanyFound = false;
            int intEABroughtForwardPeriod = 0;
            int intEASetandSubmittedInEPSPeriod = 0;
            GalneRen.Payroll.Enums.EmploymentAllowanceInEPS enmEmploymentAllowanceInEPS = default(GalneRen.Payroll.Enums.EmploymentAllowanceInEPS);

            int intRowsUpdated = 0;

            double dblNIER = 0;
            bool boolClearEmploymentAllowance = false;

            double dblSumofdblTax = 0;
            string strEmploymentOriginatedPeriod = string.Empty;

            bool boolSetAndSubmittedinEPS = false;
            string strPeriodEmploymentAllowance = string.Empty;
            string strCompanyName = string.Empty;

            try
            {

                // This reset runs before the totals are fetched, so rows whose "Set and Submitted
                // in EPS" setting has been unset are already zero when they are read below.
                bllEOYTotal.ExecuteUpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(vintFKUser, ref intRowsUpdated);
                // Call No1:GetEmploymentAllowanceTotals:
                if (bllCompany.GetEmploymentAllowanceTotals(ref dstEmploymentAllowanceTotals, 1, vintEndPayPeriod, vintFKUser))
                {
                    // Loop through the rows
                    foreach (Datasets.Extended.dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsRow drEmploymentAllowanceTotals in dstEmploymentAllowanceTotals)
                    {
                        // This detects a change of company, so the rows must come grouped by
                        // lngFKCompany. If one company's rows were split up, its running totals
                        // would be reset partway through.
                        if ((lngLastFKCompany == 0) || (lngLastFKCompany != drEmploymentAllowanceTotals.lngFKCompany))
                        {
                            if (lngLastFKCompany != 0)
                            {
                                // The flag belongs to the company just finished. It is checked
                                // before the per-company state is reset below, because once that
                                // reset runs the flag is lost.
                                if (boolClearEmploymentAllowance)
                                {
                                    //Reset after Clearing and Reset has set Clear to TRUE (Maintenance 2)
                                    strPeriodEmploymentAllowance = string.Format("The Employment Allowance has changed in period {0} for company {1}, you will need to rerun the P32 report for the following periods.", strEmploymentOriginatedPeriod, strCompanyName);
                                    // The dialog is modal, so processing pauses until the user
                                    // confirms it.
                                    MessageBox.Show(strPeriodEmploymentAllowance, "TALMEVIK Payroll",
                                                    MessageBoxButtons.OK, MessageBoxIcon.Information);
                                    bllEOYTotal.ExecuteUpdateClearEmploymentAllowanceForProceedingPeriods(vintEndPayPeriod,
                                                                                         lngLastFKCompany, ref intRowsUpdated);
                                }
                            }

                            // First time through
                            lngLastFKCompany = drEmploymentAllowanceTotals.lngFKCompany;

                            // Per-company state is reset here so that nothing from the previous
                            // company carries into the new one's cap arithmetic.
                            boolSetAndSubmittedinEPS = false;
                            boolClearEmploymentAllowance = false;
                            strEmploymentOriginatedPeriod = string.Empty;

                            dblEAOutstandingLiability = 0;
                            dblCumulativeEmpAllowance = 0;

                            // Get Broughtforward Amount First row only
                            dstCompany = new Datasets.Standard.dstCompany.tblCompanyDataTable();
                            // Call No2:GetCompanyRow:
                            if (bllCompany.GetCompanyRow(drEmploymentAllowanceTotals.lngFKCompany, ref dstCompany))
                            {
                                // A true result from GetCompanyRow is taken to mean at least one
                                // row came back. The code reads row 0 without checking.
                                dblBFEmpAllowance = dstCompany[0].dblBFEmpAllowance;
                                strCompanyName = dstCompany[0].strCompanyName;
                                intEABroughtForwardPeriod = dstCompany[0].lngEABroughtForwardPeriod;
                                intEASetandSubmittedInEPSPeriod = dstCompany[0].lngEASetAndEPSSubmittedPeriod;
                                // The stored integer is cast straight to the enum. A value that no
                                // member matches will not equal SetandSubmittedInEPS, so it
                                // takes the plain branch below.
                                enmEmploymentAllowanceInEPS =
                                    (GalneRen.Payroll.Enums.EmploymentAllowanceInEPS)dstCompany[0].lngEmploymentAllowance;
                                boolCompanyFound = true;
                            }
                        }


                        if (boolCompanyFound)
                        {
                            // Net employer NI is NIER minus rebate minus refund. The ToString and
                            // Convert pair rounds it to 2 decimals, for example 123.456 becomes
                            // 123.46. A negative result keeps its sign.
                            dblNIER = Convert.ToDouble((drEmploymentAllowanceTotals.dblNIER - drEmploymentAllowanceTotals.dblNIErRebate - drEmploymentAllowanceTotals.dblNIErRefund).ToString("################0.00"));

                            // Amend this transaction for b/f figures
                            // This does not need to be called every time, however it is
                            // for untidy coding and assumes for the moment that it is ok.
                            if (SetEmploymentAllowanceForBFFigures(vintStartPayPeriod, vintEndPayPeriod, intEABroughtForwardPeriod,
                                                                   drEmploymentAllowanceTotals.lngFKCompany, dblNIER, ref rlsBLLError))
                            {
                                // Get total row
                                dsttblEOYTotal = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                                // Call No3:GetRowsByFKCompanyAndMonthNumber:
                                if (bllEOYTotal.GetRowsByFKCompanyAndMonthNumber(drEmploymentAllowanceTotals.lngFKCompany, drEmploymentAllowanceTotals.lngMonthlyPeriod, ref dsttblEOYTotal))
                                {
                                    // Only the first row found for this company and month is
                                    // changed and saved.
                                    drtblEOYToal = dsttblEOYTotal[0];

                                    // The order matters. The amount due is set first, then the
                                    // cumulative total of earlier months is rebuilt, and only then
                                    // is the due amount capped against that total.
                                    SetEOYTotalsForEmploymentAllowance(vintStartPayPeriod, ref drtblEOYToal, drEmploymentAllowanceTotals, dblBFEmpAllowance, boolClearEmploymentAllowance);

                                    ReturnEAOutstandingLiability(drEmploymentAllowanceTotals.lngMonthlyPeriod, intEABroughtForwardPeriod, ref dblEAOutstandingLiability, ref dblCumulativeEmpAllowance, drEmploymentAllowanceTotals.lngFKCompany);

                                    CheckEmploymentAllowanceLimit(drEmploymentAllowanceTotals.lngMonthlyPeriod, intEABroughtForwardPeriod, dblCumulativeEmpAllowance, ref drtblEOYToal);

                                    // if An allowance is "Set and Submitted in EPS" and showing as
                                    // SetandSubmittedInEPS, then we need to do the following
                                    if ((enmEmploymentAllowanceInEPS == GalneRen.Payroll.Enums.EmploymentAllowanceInEPS.SetandSubmittedInEPS) && (drEmploymentAllowanceTotals.lngMonthlyPeriod >= intEASetandSubmittedInEPSPeriod) && (intEABroughtForwardPeriod < drEmploymentAllowanceTotals.lngMonthlyPeriod))
                                    {
                                        // 1 i Month is <= TaxMonth AND
                                        if ((drEmploymentAllowanceTotals.lngMonthlyPeriod >= vintStartPayPeriod) && (drEmploymentAllowanceTotals.lngMonthlyPeriod <= vintEndPayPeriod))
                                        {

                                            // The most that can be reclaimed this month is tax
                                            // plus employer and employee NI, less both rebates and
                                            // both refunds, rounded to 2 decimals.
                                            dblSumofdblTax = Convert.ToDouble((drEmploymentAllowanceTotals.dblSumofdblTax + drEmploymentAllowanceTotals.dblNIER + drEmploymentAllowanceTotals.dblNIEE - drEmploymentAllowanceTotals.dblNIEeRebate - drEmploymentAllowanceTotals.dblNIErRebate - drEmploymentAllowanceTotals.dblNIEeRefund - drEmploymentAllowanceTotals.dblNIErRefund).ToString("################0.00"));

                                            SetandSubmittedInEPSEmploymentAllowance(ref drtblEOYToal, boolSetAndSubmittedinEPS, dblSumofdblTax, ref dblEAOutstandingLiability, ref dblCumulativeEmpAllowance, dblBFEmpAllowance, ref boolClearEmploymentAllowance, ref strEmploymentOriginatedPeriod);
                                        }
                                        // 2 i Month < StartPeriod
                                        else
                                            if (drEmploymentAllowanceTotals.lngMonthlyPeriod < vintStartPayPeriod)
                                            {
                                                // Months before the start period are not
                                                // recalculated. Their saved allowance only adds to
                                                // the running total.
                                                dblCumulativeEmpAllowance = Convert.ToDouble((dblCumulativeEmpAllowance + drtblEOYToal.dblEmploymentAllowance).ToString("################0.00"));
                                            }
                                    }
                                    else
                                    {
                                        // 3 i Current NIER + NIEE < B/F Limit And i Month Not Processed
                                        if (drEmploymentAllowanceTotals.lngMonthlyPeriod < vintStartPayPeriod)
                                        {
                                            dblCumulativeEmpAllowance = Convert.ToDouble((dblCumulativeEmpAllowance + drtblEOYToal.dblEmploymentAllowance).ToString("################0.00"));
                                        }
                                        else
                                        {
                                            // Once an earlier month has changed, every later month
                                            // in range has its allowance zeroed, so it can be
                                            // worked out again.
                                            if (boolClearEmploymentAllowance)
                                            {
                                                drtblEOYToal.dblEmploymentAllowance = 0;
                                            }
                                        }
                                    }

                                    // Save
                                    blnSuccessEmploymentAllowance = bllEOYTotal.SaveRow(drtblEOYToal, ref intUpdateCount, ref rlsBLLError);
                                }
                            }
                        }
                    }

                    // The last company has no following company change, so its flag is checked here.
                    if (boolClearEmploymentAllowance)
                    {
                        strPeriodEmploymentAllowance = string.Format("The Employment Allowance has changed in period {0} for company {1}, you will need to rerun the P32 report for the following periods.", strEmploymentOriginatedPeriod, strCompanyName);
                        MessageBox.Show(strPeriodEmploymentAllowance, "TALMEVIK Payroll",
                                        MessageBoxButtons.OK, MessageBoxIcon.Information);
                        bllEOYTotal.ExecuteUpdateClearEmploymentAllowanceForProceedingPeriods(vintEndPayPeriod,
                                                                             lngLastFKCompany, ref intRowsUpdated);
                    }
                }
                else
                {
                    // Add a message saying no records found
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("No Employment Allowance totals records found.", BRASAVEL.clsEnum.enmMessageType.Warning));
                    // With no totals rows nothing is saved, and the caller receives false along
                    // with a warning message.
                    blnSuccessEmploymentAllowance = false;
                }


            }
            catch (Exception ex)
            {
                throw (ex);
            }
            finally
            {

            }

            return blnSuccessEmploymentAllowance;

        }
        #endregion

        #region "Private Procedures"


        #region "Clearing of Employment Allowance"
        /// <summary>
        /// This only does anything for RalbeVex customers. It rewrites the company's brought-forward
        /// row to the net employer NI figure, then zeroes the allowance in every month before that
        /// period.
        /// </summary>
        private bool SetEmploymentAllowanceForBFFigures(int vintStartPayPeriod, int vintEndPayPeriod, int vlngEABroughtForwardPeriod, int vlngFKCompany, double vdblNIER, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            // Check to see if it is an RalbeVex Customer
            var bllConfiguration = new BRASAVEL.clsConfiguration();

            var bllEOYTotal = new BRASAVEL.clsEOYTotal();
            var dsttblEOYTotal = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            Datasets.Standard.dstEOYTotal.tblEOYTotalRow drtblEOYToal;

            int intRowsUpdated = 0;

            try
            {
                if (bllConfiguration.GetCustomerType() == GalneRen.Generic.Enums.CustomerType.RalbeVex)
                {
                    // Get B/F total row
                    dsttblEOYTotal = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                    // Call No3:GetRowsByFKCompanyAndMonthNumber:
                    if (bllEOYTotal.GetRowsByFKCompanyAndMonthNumber(vlngFKCompany, vlngEABroughtForwardPeriod, ref dsttblEOYTotal))
                    {
                        drtblEOYToal = dsttblEOYTotal[0];

                        // The exact double comparison means a difference of even a fraction of a
                        // penny triggers the rewrite and the save.
                        if (drtblEOYToal.dblEmploymentAllowance != vdblNIER)
                        {
                            // When the brought-forward row already holds the full annual amount or
                            // more, it is pinned at 3000 instead of the NI figure.
                            if (drtblEOYToal.dblEmploymentAllowance >= 3000)
                            {
                                //Treat as per "Set and Submitted in EPS"
                                vdblNIER = 3000;
                            }

                            // OverRide empAllowance payment in total for B/F
                            // Sets Monthly paid to Rebate Total so that when the additional
                            // amount is calculated Monthly paid to rebate = 0
                            drtblEOYToal.dblEmploymentAllowance = vdblNIER;
                            // The allowance and the amount due are both set to the same value, so
                            // this row shows no outstanding balance.
                            drtblEOYToal.dblEmpAllowanceDue = vdblNIER;
                            blnSuccess = bllEOYTotal.SaveRow(drtblEOYToal, ref intRowsUpdated, ref rlsBLLMessage);
                        }

                        if (blnSuccess)
                        {
                            // Earlier months are cleared only if the save above worked, or if no
                            // save was needed.
                            blnSuccess = ClearEmployementAllowanceBeforePeriod(vlngFKCompany, vlngEABroughtForwardPeriod, ref rlsBLLMessage);
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                throw (ex);
            }
            finally
            {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Zeroes the allowance on every EOY total row of the company whose month is strictly
        /// before vintPeriod. The row for vintPeriod itself is left alone.
        /// </summary>
        private bool ClearEmployementAllowanceBeforePeriod(int vlngFKCompany, int vintPeriod, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            var bllEOYTotal = new BRASAVEL.clsEOYTotal();
            var dsttblEOYTotal = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();

            int intRowsUpdated = 0;

            try
            {
                // Get all Employmnet Allowances for Company
                if (bllEOYTotal.GetRowsByFKCompany(vlngFKCompany, ref dsttblEOYTotal))
                {
                    foreach (Datasets.Standard.dstEOYTotal.tblEOYTotalRow drtblEOYToal in dsttblEOYTotal)
                    {
                        if (drtblEOYToal.lngMonthNumber < vintPeriod)
                        {
                            drtblEOYToal.dblEmploymentAllowance = 0;
                            blnSuccess = bllEOYTotal.SaveRow(drtblEOYToal, ref intRowsUpdated, ref rlsBLLMessage);
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                throw (ex);
            }
            finally
            {

            }

            return blnSuccess;
        }

        #endregion

        #region "Set Employment Allowance"

        /// <summary>
        /// The due amount is refreshed only for months from the start period on. Period 1 with a
        /// positive brought-forward amount is then overwritten with that amount, whichever month
        /// the run started from.
        /// </summary>
        private bool SetEOYTotalsForEmploymentAllowance(int vintStartPayPeriod, ref Datasets.Standard.dstEOYTotal.tblEOYTotalRow rdrEOYTotal, Datasets.Extended.dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsRow vdrEmploymentAllowanceTotals, double vdblBFEmpAllowance, bool vblnClearEmploymentAllowance)
        {
            bool blnSuccess = true;

            try
            {
                // Update dblAmountDue
                // If our Month >= Our Processing Period
                if (vdrEmploymentAllowanceTotals.lngMonthlyPeriod >= vintStartPayPeriod)
                {
                    // AmauntDue is Monthly Paid minus Monthly Rebate minus Monthly Refund
                    rdrEOYTotal.dblEmpAllowanceDue = Convert.ToDouble((vdrEmploymentAllowanceTotals.dblNIER - vdrEmploymentAllowanceTotals.dblNIErRebate - vdrEmploymentAllowanceTotals.dblNIErRefund).ToString("################0.00"));

                    // If we have ClearAllowance True set the Amount to 0
                    if (vblnClearEmploymentAllowance)
                    {
                        // The clear flag passed in is the value from before this row was
                        // processed, so it only reflects earlier months.
                        rdrEOYTotal.dblEmploymentAllowance = 0;
                    }
                }

                // Set our B/F if in our B/f Period
                if ((vdrEmploymentAllowanceTotals.lngMonthlyPeriod == 1) && (vdblBFEmpAllowance > 0))
                {
                    rdrEOYTotal.dblEmpAllowanceDue = vdblBFEmpAllowance;
                    rdrEOYTotal.dblEmploymentAllowance = vdblBFEmpAllowance;
                }
            }
            catch (Exception ex)
            {
                throw (ex);
            }
            finally
            {

            }

            return blnSuccess;
        }
        #endregion

        #region "Amendments made during the Set-Up of Employment Allowances"

        /// <summary>
        /// Rebuilds the running totals from the saved rows every time it is called. The values
        /// passed in by ref are overwritten, not added to, whenever rows are found.
        /// </summary>
        private bool ReturnEAOutstandingLiability(int vintCurrentPeriod, int vlngEABroughtForwardPeriod, ref double rdblEAOutstandingLiability, ref double rdblCumulativeEmpAllowance, int vlngCurrentFKCompany)
        {
            bool blnSuccess = true;

            var dsttblEOYTotalAll = new Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            var bllEOYTotal = new BRASAVEL.clsEOYTotal();

            try
            {
                // Get All the EOY Totals for a Company
                if (bllEOYTotal.GetRowsByFKCompany(vlngCurrentFKCompany, ref dsttblEOYTotalAll))
                {
                    rdblEAOutstandingLiability = 0;
                    rdblCumulativeEmpAllowance = 0;
                    // Check for any EmployementAllowance recorded in Previous EOY Total rows
                    foreach (Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotalAll in dsttblEOYTotalAll)
                    {
                        // If we are no longer on a Bring Forward Period
                        if ((drEOYTotalAll.lngMonthNumber < vintCurrentPeriod) && !((vlngEABroughtForwardPeriod <= vintCurrentPeriod) && (vlngEABroughtForwardPeriod != 0)))
                        {
                            // Check all the preceding rows
                            // Outstanding liability = Amoun Due - Allowance
                            rdblEAOutstandingLiability = Convert.ToDouble((rdblEAOutstandingLiability + drEOYTotalAll.dblEmpAllowanceDue - drEOYTotalAll.dblEmploymentAllowance).ToString("################0.00"));

                            // Sum b/f Rebate			Set to sum of preceding rows
                            rdblCumulativeEmpAllowance = rdblCumulativeEmpAllowance + drEOYTotalAll.dblEmploymentAllowance;
                        }
                        else
                        {
                            if (drEOYTotalAll.lngMonthNumber < vintCurrentPeriod)
                            {
                                // Check all the preceding rows
                                // Sum b/f Rebate			Set to sum of preceding rows
                                rdblCumulativeEmpAllowance = rdblCumulativeEmpAllowance + drEOYTotalAll.dblEmploymentAllowance;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw (ex);
            }
            finally
            {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Caps the amount due for the month. For example, with 2750 already claimed and 400 due,
        /// the amount due becomes 250.
        /// </summary>
        private bool CheckEmploymentAllowanceLimit(int vintCurrentPeriod, int vlngEABroughtForwardPeriod, double vdblCumulativeEmpAllowance, ref Datasets.Standard.dstEOYTotal.tblEOYTotalRow rdrEOYTotal)
        {
            bool blnSuccess = true;

            try
            {
                // Check if we are on a Bring Forward Period
                if ((vdblCumulativeEmpAllowance >= 3000) || (vintCurrentPeriod <= vlngEABroughtForwardPeriod))
                {
                    rdrEOYTotal.dblEmpAllowanceDue = 0;
                }
                else
                {
                    if ((vdblCumulativeEmpAllowance + rdrEOYTotal.dblEmpAllowanceDue) >= 3000)
                    {
                        rdrEOYTotal.dblEmpAllowanceDue = Convert.ToDouble((3000 - vdblCumulativeEmpAllowance).ToString("################0.00"));
                    }
                }

            }
            catch (Exception ex)
            {
                throw (ex);
            }
            finally
            {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Works out the allowance to reclaim this month under the cap. It updates the running
        /// totals and raises the clear flag when a month that was claimed before now comes out
        /// different.
        /// </summary>
        private bool SetandSubmittedInEPSEmploymentAllowance(ref Datasets.Standard.dstEOYTotal.tblEOYTotalRow rdrEOYTotal, bool vblnZeroEmpAllowance, double vdblMaxAmountReclaimThisPeriod, ref double rdblEAOutstandingLiability, ref double rdblCumulativeEmpAllowance, double vdblBFEmpAllowance, ref bool rblnClearEmploymentAllowance, ref string rstrPeriodEmploymentAllowance)
        {
            bool blnSuccess = true;
            bool boolOriginalCheck = false;

            try
            {
                // An Amendment was made as several lines were incorrect
                // Instead of checking the value of the GROSS value, we now check to see whether the ORIGINAL employment allowance value was zero
                // Although the Gross is not a true reflection of whether an employment allowance was claimed
                // The original EA is the true reflection
                if (rdrEOYTotal.dblEmploymentAllowance == 0)
                {
                    boolOriginalCheck = true;
                }
                else
                {
                    boolOriginalCheck = false;
                }
                // A negative tax and NI figure would allow a negative reclaim, so it is floored at
                // 0.
                if (vdblMaxAmountReclaimThisPeriod < 0)
                {
                    vdblMaxAmountReclaimThisPeriod = 0;
                }
                // Each limit below is applied in turn. For example, an outstanding 500 plus 100
                // already claimed gives 600. With a maximum reclaim of 450 that drops to 450. With
                // 2700 brought forward it drops to 300, and with 100 claimed so far it drops to
                // 200.
                if ((rdblEAOutstandingLiability > 0) && (rdblCumulativeEmpAllowance < 3000))
                {
                    // Outstanding liability is based on what is paid compared to what is outstanding
                    rdblEAOutstandingLiability = rdblEAOutstandingLiability + rdrEOYTotal.dblEmploymentAllowance;
                    // if amount reclaimmed is greater than max amount reclaimable, set this to max
                    if (rdblEAOutstandingLiability > vdblMaxAmountReclaimThisPeriod)
                    {
                        rdblEAOutstandingLiability = vdblMaxAmountReclaimThisPeriod;
                    }
                    // if amount reclaimable is already at 3000 set this to 3000
                    if (rdblEAOutstandingLiability > 3000)
                    {
                        rdblEAOutstandingLiability = 3000;
                    }
                    // if amount reclaimable + bf, is greater than 3000, adjust the amount paid to
                    // restrict the amount allowable to 3000 less the adjusted employment allowance
                    if (rdblEAOutstandingLiability > (3000 - vdblBFEmpAllowance))
                    {
                        rdblEAOutstandingLiability = (3000 - vdblBFEmpAllowance);
                    }
                    // if amount reclaimable + bf + current amount reclaimed is greater than 3000, adjust
                    // the amount paid to restrict the amount allowable to 3000
                    if (rdblEAOutstandingLiability > (3000 - vdblBFEmpAllowance - rdblCumulativeEmpAllowance))
                    {
                        rdblEAOutstandingLiability = (3000 - vdblBFEmpAllowance - rdblCumulativeEmpAllowance);
                    }

                    // Set Amount Reclaimed to Outstanding Liability Balance
                    rdrEOYTotal.dblEmploymentAllowance = Convert.ToDouble(rdblEAOutstandingLiability.ToString("################0.00"));
                    rdblCumulativeEmpAllowance = Convert.ToDouble((rdblCumulativeEmpAllowance + rdrEOYTotal.dblEmploymentAllowance).ToString("################0.00"));

                }
                else
                {

                    // The comparison is done on values rounded to 2 decimals. It catches a month
                    // that already holds exactly the rest of the cap, but a full 3000 in a single
                    // month is excluded.
                    if ((Convert.ToDouble(rdrEOYTotal.dblEmploymentAllowance.ToString("################0.00")) == Convert.ToDouble((3000 - rdblCumulativeEmpAllowance).ToString("################0.00"))) && (Convert.ToDouble(rdrEOYTotal.dblEmploymentAllowance.ToString("################0.00")) != 3000))
                    {
                        // No LongerEmployement Allowance
                        // The Amount Paid is the same as the amount outstanding, so therefore nothing paid to outstanding liability, we'll ignore this row
                        rdblCumulativeEmpAllowance = Convert.ToDouble((rdblCumulativeEmpAllowance + rdrEOYTotal.dblEmploymentAllowance).ToString("################0.00"));
                    }
                    else
                    {
                        // Only a month whose due amount differs from the saved allowance counts as
                        // changed. That change is what leads to later months being cleared.
                        if (Convert.ToDouble(rdrEOYTotal.dblEmpAllowanceDue.ToString("################0.00")) != Convert.ToDouble(rdrEOYTotal.dblEmploymentAllowance.ToString("################0.00")))
                        {
                            // Check whether the amount due together with the cumulative amount does not reach the limit
                            if ((Convert.ToDouble((rdrEOYTotal.dblEmpAllowanceDue + rdblCumulativeEmpAllowance).ToString("################0.00")) != 3000))
                            {
                                rdrEOYTotal.dblEmploymentAllowance = rdrEOYTotal.dblEmpAllowanceDue;
                                rdblCumulativeEmpAllowance = Convert.ToDouble((rdblCumulativeEmpAllowance + rdrEOYTotal.dblEmpAllowanceDue).ToString("################0.00"));
                            }
                            else
                            {
                                // The due amount plus the cumulative total comes to exactly 3000
                                // here. The month gets either nothing or whatever remains up to
                                // 3000, and the total is set to the cap.
                                if (rdblCumulativeEmpAllowance >= 3000)
                                {
                                    rdrEOYTotal.dblEmploymentAllowance = 0;
                                }
                                else
                                {

                                    rdrEOYTotal.dblEmploymentAllowance = Convert.ToDouble((3000 - rdblCumulativeEmpAllowance).ToString("################0.00"));
                                    rdblCumulativeEmpAllowance = 3000;
                                }

                            }
                            // Do not clear if originally has bnot been claimed because the underlying figure is no longer zero because the gross has been changed possibly
                            if ((!rblnClearEmploymentAllowance) && (!boolOriginalCheck))
                            {
                                // Only the first changed month of the company is recorded, and it
                                // is the month named in the message to rerun the P32 report.
                                rstrPeriodEmploymentAllowance = rdrEOYTotal.lngMonthNumber.ToString();
                            }

                            // Clear all Subsequent Rows
                            if (!boolOriginalCheck)
                            {
                                // A month with no earlier claim never raises the flag, even when
                                // its figures change.
                                rblnClearEmploymentAllowance = true;
                            }
                        }
                        else
                        {
                            rdblCumulativeEmpAllowance = Convert.ToDouble((rdblCumulativeEmpAllowance + rdrEOYTotal.dblEmpAllowanceDue).ToString("################0.00"));
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                throw (ex);
            }
            finally
            {

            }

            return blnSuccess;
        }


        #endregion
        #endregion
    }
}
