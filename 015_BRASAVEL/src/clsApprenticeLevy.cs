/*
 * Calculates a company's apprentice levy for one monthly pay period and stores the results on that
 * period's EOY total row. CalculateAndUpdateApprenticeLevyByCompanyAndPeriod drives the work: it
 * loads the company, checks its claim status and sums NI gross pay. It then takes 0.5 percent,
 * subtracts the cumulative allowance and the levy already paid (stored totals plus any
 * brought-forward amount), and works out credit year to date and for this period. It clamps the
 * levy at zero, truncates the figures and saves them. The helper methods read and sum EOY totals
 * through clsEOYTotal and keep no state between calls.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using GalneRen;
using GalneRen.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Extended;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Exposes each step as a public method, so the levy calculation can be traced or reused piece
    /// by piece.
    /// </summary>
    public class clsApprenticeLevy
    {
        /// <summary>
        /// tblCompany.lngenmApprenticeLevyClaimStatus: whether the company claims the levy allowance.
        /// </summary>
        public enum enumApprenticeLevyClaimStatus
        {
            /// <summary>
            /// Only these two stored values make a company eligible for the calculation; any other
            /// value skips it.
            /// </summary>
            Claiming = 1,
            ClaimingAndPaying = 2
        }

        /// <summary>
        /// Loads the NI gross view rows for one company into the caller's table and returns the
        /// DAL's bool.
        /// </summary>
        public bool GetRowsForApprenticeLevyNIGrsByCompany(int vlngPKCompany, ref dstxApprenticeLevyNIGrsByCompany.vwApprenticeLevyNIGrsByCompanyDataTable rdstApprenticeLevyNIGrs)
        {
            bool blnResult = true;
            clsDALApprenticeLevy objclsDALApprenticeLevy = new clsDALApprenticeLevy();
            try
            {
                blnResult = objclsDALApprenticeLevy.SelectRowsForApprenticeLevyNIGrsByCompany(vlngPKCompany, ref rdstApprenticeLevyNIGrs);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// The comparison is strictly greater than 2800000, so a value of exactly 2800000 returns
        /// false.
        /// </summary>
        public bool IsCompanyLiableForApprenticeLevy(float dblNIGrs)
        {
            if (dblNIGrs > 2800000)
                return true;
            else
                return false;
        }

        /// <summary>
        /// Returns true unless an exception occurs, including when any guard below fails and
        /// nothing is written; false only comes from the final UpdateRow.
        /// </summary>
        public bool CalculateAndUpdateApprenticeLevyByCompanyAndPeriod(int vlngPKCompany, int vintPayPeriod
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALApprenticeLevy objclsDALApprenticeLevy = new clsDALApprenticeLevy();
            clsEOYTotal objclsEOYTotal = new clsEOYTotal();
            dstEOYTotal.tblEOYTotalDataTable dtbltblEOYTotal = new dstEOYTotal.tblEOYTotalDataTable();
            double dblPAYENIGrs = 0;
            double dblCumulativeApprenticeLevyPaid = 0;
            double dblCumulativeApprenticeLevyAllowance = 0;
            double dblApprenticeLevy = 0;
            double dblApprenticeLevyCreditThisPeriod = 0;
            double dblApprenticeLevyCreditYTD = 0;
            double dblApprenticeLevyDue = 0;
            double dblBFApprenticeLevyPaid = 0;
            double dblBFApprenticeLevyPaidThisPeriod = 0;
            clsDALCompany objclsDALCompany = new clsDALCompany();
            dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                // The company row supplies the claim status, annual allowance, cessation date and
                // brought-forward fields used below; only row 0 is read.
                if (objclsDALCompany.SelectRow(vlngPKCompany, ref dtblCompany))
                {
                    // A company with any status other than Claiming or ClaimingAndPaying falls
                    // through and the method returns true without saving.
                    if (dtblCompany[0].lngenmApprenticeLevyClaimStatus == Convert.ToInt32(enumApprenticeLevyClaimStatus.Claiming)
                        || dtblCompany[0].lngenmApprenticeLevyClaimStatus == Convert.ToInt32(enumApprenticeLevyClaimStatus.ClaimingAndPaying))
                    {
                        // dblPAYENIGrs receives the NI gross sum for this company and period and
                        // is the base for the levy.
                        if (objclsDALApprenticeLevy.SelectApprenticeLevyNIGrsByCompanyAndPeriodSUM(vlngPKCompany, vintPayPeriod, ref dblPAYENIGrs))
                        {
                            // The paid sum read here is overwritten at the next paid lookup, which
                            // re-reads it and adds the brought-forward amount.
                            if (objclsEOYTotal.GetEOYTotalsCumulativeApprenticeLevyPaidByFKCompanyAndMonthNumberSUM(vlngPKCompany, vintPayPeriod, ref dblCumulativeApprenticeLevyPaid))
                            {
                                //CUMULATIVE LEVY HERE
                                dblApprenticeLevyDue = dblPAYENIGrs * 0.5 / 100;
                                // Example: with dblPAYENIGrs of 3,000,000 the levy due is 15,000;
                                // an annual allowance of 15,000 in period 3 gives 3,750, so
                                // dblApprenticeLevy is 11,250.
                                dblCumulativeApprenticeLevyAllowance = GetCumulativeLevyAllowance(vlngPKCompany, dtblCompany[0].dblApprenticeLevyAllowance, dtblCompany[0].dtmCessationDate, vintPayPeriod);

                                dblApprenticeLevy = dblApprenticeLevyDue - dblCumulativeApprenticeLevyAllowance;

                                // Must run before the paid lookup, because the brought-forward
                                // amount it returns is added into the cumulative paid figure.
                                GetBFApprenticeLevy(dtblCompany[0], vintPayPeriod, ref dblBFApprenticeLevyPaid, ref dblBFApprenticeLevyPaidThisPeriod);
                                if (GetCumulativeLevyAlreadyPaid(vlngPKCompany, vintPayPeriod, dblBFApprenticeLevyPaid, ref dblCumulativeApprenticeLevyPaid))
                                {
                                    // Continuing the example, 7,000 already paid leaves 11,250 -
                                    // 7,000 = 4,250; rounding to two places here is later cut to
                                    // whole units.
                                    dblApprenticeLevy = Math.Round(dblApprenticeLevy - dblCumulativeApprenticeLevyPaid, 2);
                                }

                                // A negative levy after payments means more has been paid than is
                                // due, so credit for the year and for this period are both
                                // derived.
                                if (dblCumulativeApprenticeLevyPaid > 0 && dblApprenticeLevy < 0)
                                {
                                    GetApprenticeLevyCreditYTD(ref dblApprenticeLevy, ref dblApprenticeLevyCreditYTD, dblCumulativeApprenticeLevyPaid, dblBFApprenticeLevyPaidThisPeriod, vlngPKCompany, vintPayPeriod);
                                    dblApprenticeLevyCreditYTD = Math.Abs(dblApprenticeLevyCreditYTD);

                                    // This-period credit is the difference from the previous
                                    // period's stored credit YTD, hence vintPayPeriod - 1.
                                    GetApprenticeLevyCreditThisPeriod(dblApprenticeLevyCreditYTD, ref dblApprenticeLevyCreditThisPeriod, vlngPKCompany, vintPayPeriod - 1);
                                }
                                else if (vintPayPeriod > 1)
                                {
                                    GetApprenticeLevyCreditYTD(ref dblApprenticeLevy, ref dblApprenticeLevyCreditYTD, dblCumulativeApprenticeLevyPaid, dblBFApprenticeLevyPaidThisPeriod, vlngPKCompany, vintPayPeriod);
                                    dblApprenticeLevyCreditYTD = Math.Abs(dblApprenticeLevyCreditYTD);
                                }

                                // A negative levy is stored as zero; any excess is carried in the
                                // credit fields instead.
                                if (dblApprenticeLevy < 0)
                                    dblApprenticeLevy = 0;

                                // If no EOY row exists for this period nothing is saved, and the
                                // method still returns true.
                                if (objclsEOYTotal.GetRowsByFKCompanyAndMonthNumber(vlngPKCompany, vintPayPeriod, ref dtbltblEOYTotal))
                                {
                                    // Math.Truncate drops pence toward zero, e.g. 4,250.75 becomes
                                    // 4,250; every stored levy figure is truncated the same way.
                                    dblApprenticeLevy = Math.Truncate(dblApprenticeLevy);
                                    dtbltblEOYTotal[0].dblApprenticeLevyPaid = dblApprenticeLevy;
                                    dtbltblEOYTotal[0].dblApprenticeLevyAllowanceYTD = Math.Truncate(dblCumulativeApprenticeLevyAllowance);
                                    dtbltblEOYTotal[0].dblApprenticeLevyCreditYTD = Math.Truncate(dblApprenticeLevyCreditYTD);
                                    dtbltblEOYTotal[0].dblApprenticeLevyCredit = Math.Truncate(dblApprenticeLevyCreditThisPeriod);
                                    dtbltblEOYTotal[0].dblApprenticeLevyDue = Math.Truncate(dblApprenticeLevyDue);

                                    // The save result becomes the method's result, and any
                                    // validation messages from UpdateRow are added to
                                    // rlsBLLMessage.
                                    blnResult = objclsEOYTotal.UpdateRow(dtbltblEOYTotal[0], ref rlsBLLMessage);
                                }
                            }
                        }
                    }
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Gives the full annual allowance when the company's cessation date falls inside this
        /// monthly tax period and this period is its latest pay month. Otherwise it pro-rates: the
        /// annual figure divided by 12, passed through RoundDownToNearestPenny, times the period
        /// number.
        /// </summary>
        public double GetCumulativeLevyAllowance(int vlngPKCompany, double vdblApprenticeLevyAllowance
            , DateTime vdtmCessationDate, int vintPayPeriod)
        {
            double dblApprenticeLevyAllowance = 0;
            clsEOYTotal objclsEOYTotal = new clsEOYTotal();
            dstEOYTotal.tblEOYTotalDataTable dtbltblEOYTotal = new dstEOYTotal.tblEOYTotalDataTable();
            clsPay objclsPay = new clsPay();
            int intPayPeriod = 0;
            DateTime dtmStartOfTaxPeriod = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmEndOfTaxPeriod = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            try
            {
                if (objclsPay.GetStartAndEndOfTaxPeriod(vintPayPeriod, "Monthly", ref dtmStartOfTaxPeriod, ref dtmEndOfTaxPeriod))
                {
                    // A cessation date outside this period's start and end skips the
                    // full-allowance case entirely.
                    if (vdtmCessationDate >= dtmStartOfTaxPeriod && vdtmCessationDate <= dtmEndOfTaxPeriod)
                    {
                        if (objclsPay.GetLatestPayMonthPeriodByFKCompany(vlngPKCompany, ref intPayPeriod))
                        {
                            if (vintPayPeriod == intPayPeriod)
                            {
                                dblApprenticeLevyAllowance = vdblApprenticeLevyAllowance;
                            }
                        }
                    }
                }

                // Also taken when the annual allowance is itself 0, which still yields 0; e.g.
                // 15,000 in period 4 gives 1,250 × 4 = 5,000.
                if (dblApprenticeLevyAllowance == 0)
                {
                    dblApprenticeLevyAllowance = clsMath.RoundDownToNearestPenny(vdblApprenticeLevyAllowance / 12) * vintPayPeriod;
                }

                dblApprenticeLevyAllowance = clsMath.RoundDownToNearestPenny(dblApprenticeLevyAllowance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {

                throw ex;
            }

            return dblApprenticeLevyAllowance;
        }

        /// <summary>
        /// When the levy is negative, credit YTD depends on the stored credit sum versus the amount
        /// already paid, and the levy is then zeroed. When it is not negative, credit YTD is just
        /// the stored credit sum and the levy is left as is.
        /// </summary>
        public bool GetApprenticeLevyCreditYTD(ref double rdblLevy, ref double rdblLevyCreditYTD
            , double vdblLevyAlreadyPaid, double dblBFApprenticeLevyPaidThisPeriod, int vlngPKCompany
            , int vintPayPeriod)
        {
            double dblLevyCredit = 0;
            bool blnResult = true;
            try
            {
                if (rdblLevy < 0)
                {
                    // If the credit sum lookup fails, nothing changes and the negative levy is
                    // left for the caller to clamp.
                    if (GetCumulativeLevyCredit(vlngPKCompany, vintPayPeriod, ref dblLevyCredit))
                    {
                        {
                            // Example: levy -300, paid 1,000, stored credit 200 and no
                            // brought-forward this period gives 200 < 1,000, so credit YTD = -300
                            // + 1,000 = 700.
                            if (dblLevyCredit >= vdblLevyAlreadyPaid)
                                rdblLevyCreditYTD = Math.Abs(vdblLevyAlreadyPaid);
                            else
                            {
                                // When everything paid so far is this period's brought-forward
                                // amount, the credit is the size of the overpayment itself.
                                if (dblBFApprenticeLevyPaidThisPeriod == vdblLevyAlreadyPaid)
                                    rdblLevyCreditYTD = Math.Abs(rdblLevy);
                                else
                                    rdblLevyCreditYTD = rdblLevy + vdblLevyAlreadyPaid;
                            }
                            rdblLevy = 0;
                        }
                    }
                }
                else
                {
                    if(GetCumulativeLevyCredit(vlngPKCompany, vintPayPeriod, ref dblLevyCredit))
                    {
                        rdblLevyCreditYTD = Math.Abs(dblLevyCredit);
                    }
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Subtracts the previous period's stored credit YTD from the new one, e.g. 700 - 500 =
        /// 200. If that period has no EOY row, as for period 0, the output keeps its incoming
        /// value.
        /// </summary>
        public bool GetApprenticeLevyCreditThisPeriod(double vdblLevyCreditYTD, ref double rdblLevyCreditThisPeriod
            , int vlngPKCompany, int vintPreviousPayPeriod)
        {
            clsEOYTotal objclsEOYTotal = new clsEOYTotal();
            dstEOYTotal.tblEOYTotalDataTable dtbltblEOYTotal = new dstEOYTotal.tblEOYTotalDataTable();
            bool blnResult = true;

            try
            {
                if (objclsEOYTotal.GetRowsByFKCompanyAndMonthNumber(vlngPKCompany, vintPreviousPayPeriod, ref dtbltblEOYTotal))
                {
                    rdblLevyCreditThisPeriod = (vdblLevyCreditYTD - dtbltblEOYTotal[0].dblApprenticeLevyCreditYTD);
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Matches the brought-forward period against vintPayPeriod. On the same period both
        /// outputs get the amount; on an earlier period only the cumulative one does; on a later
        /// period neither is set, so the caller's zeros stand.
        /// </summary>
        public void GetBFApprenticeLevy(dstCompany.tblCompanyRow drCompany, int vintPayPeriod, ref double rdblBFApprenticeLevyPaid, ref double rdblBFApprenticeLevyPaidThisPeriod)
        {
            try
            {
                if (drCompany.lngApprenticeLevyBFPeriod == vintPayPeriod)
                {
                    rdblBFApprenticeLevyPaidThisPeriod = drCompany.dblBFApprenticeLevyPaid;
                    rdblBFApprenticeLevyPaid = drCompany.dblBFApprenticeLevyPaid; //new fields on the company table to handle brought forward credit 
                }
                else if (drCompany.lngApprenticeLevyBFPeriod <= vintPayPeriod)
                {
                    rdblBFApprenticeLevyPaid = drCompany.dblBFApprenticeLevyPaid; //new fields on the company table to handle brought forward credit 
                }
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {

                throw ex;
            }

        }

        /// <summary>
        /// Always returns true unless an exception occurs; the brought-forward amount is added only
        /// when the stored paid sum is found.
        /// </summary>
        public bool GetCumulativeLevyAlreadyPaid(int vlngPKCompany, int vintPayPeriod, double vdblBFApprenticeLevyPaid, ref double rdblLevyAlreadyPaid)
        {
            clsDALCompany objclsDALCompany = new clsDALCompany();
            dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
            clsEOYTotal objclsEOYTotal = new clsEOYTotal();
            bool blnResult = true;
            try
            {
                if (objclsEOYTotal.GetEOYTotalsCumulativeApprenticeLevyPaidByFKCompanyAndMonthNumberSUM(vlngPKCompany, vintPayPeriod, ref rdblLevyAlreadyPaid))
                {
                    rdblLevyAlreadyPaid = rdblLevyAlreadyPaid + vdblBFApprenticeLevyPaid;
                }

            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Unlike the other helpers, starts at false and returns true only when the credit sum
        /// lookup succeeds, which lets callers skip credit updates when no totals exist.
        /// </summary>
        public bool GetCumulativeLevyCredit(int vlngPKCompany, int vintPayPeriod, ref double rdblLevyCredit)
        {
            clsDALCompany objclsDALCompany = new clsDALCompany();
            dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
            clsEOYTotal objclsEOYTotal = new clsEOYTotal();
            bool blnResult = false;
            try
            {
                if (objclsEOYTotal.GetEOYTotalsCumulativeApprenticeLevyCreditByFKCompanyAndMonthNumberSUM(vlngPKCompany, vintPayPeriod, ref rdblLevyCredit))
                {
                    blnResult = true;
                }


            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
    }
}
