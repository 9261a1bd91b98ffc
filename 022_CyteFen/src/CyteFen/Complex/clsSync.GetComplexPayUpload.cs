/*
 * Builds the caller's list of complete pay records for upload. It fetches pending pay rows
 * filtered by employee, by company, or by company plus tax period and pay frequency. Each row
 * yields one PayComplete appended to the ref list. The employee path assembles each PayComplete
 * inline: it copies the pay row into a Pay object, then looks up ten related categories by the
 * pay's key, converts each result to a typed list and attaches it. The two company paths hand each
 * row to AddPayRecordToPaymentList. Every method returns false when its pending-pay query returns
 * false, and rethrows any exception.
 */
using System;
using System.Collections.Generic;
using System.Data;

using GalneRen.Payroll.Enums;
using GalneRen.Portal.Enums;
using BRASAVEL;

using static DORVAVO.Datasets.Extended.dstxPortalPay;
using static DORVAVO.Datasets.Extended.dstxPortalPayAdditionDeduction;
using static DORVAVO.Datasets.Extended.dstxPortalPayAEO;
using static DORVAVO.Datasets.Extended.dstxPortalPayHoliday;
using static DORVAVO.Datasets.Extended.dstxPortalPaySAP;
using static DORVAVO.Datasets.Extended.dstxPortalPaySMP;
using static DORVAVO.Datasets.Extended.dstxPortalPayNI;
using static DORVAVO.Datasets.Extended.dstxPortalPayPensionFund;
using static DORVAVO.Datasets.Extended.dstxPortalPaySPP;
using static DORVAVO.Datasets.Extended.dstxPortalPaySharedPL;
using static DORVAVO.Datasets.Extended.dstxPortalPaySick;

namespace CyteFen.Complex
{
    public partial class clsSync
    {
        #region "Private Functions"

        /// <summary>
        /// Gets the payroll upload for an employee
        /// </summary>
        /// <param name="vlngFKEmployee"></param>
        /// <param name="rlsPayComplex"></param>
        /// <returns></returns>
        private bool GetComplexPayUploadByEmployee(int vlngFKEmployee, PortalRowStatus enmPortalRowStatus, bool vblnDetailedOutputLog, 
            ref List<BRASAVEL.Classes.WebAPI.Complex.PayComplete> rlsPayComplex, ref List<clsBLLMessage> rlsMessages)
        {
            // Starts true and becomes false only when the pending-pay query returns false. A
            // category lookup that returns false leaves it unchanged; that category's list is
            // simply not attached.
            bool blnRtn = true;
            string strErrorMessage = "";

            // These data access objects are created once and reused for every pay row in the loop
            // below.
            BRASAVEL.clsPortalPay objPortalPay = new BRASAVEL.clsPortalPay();
            BRASAVEL.clsPortalPayAdditionDeduction objPortalPayAdditionDeduction = new BRASAVEL.clsPortalPayAdditionDeduction();
            BRASAVEL.clsPortalPayAEO objPortalPayAEO = new BRASAVEL.clsPortalPayAEO();
            BRASAVEL.clsPortalPayHoliday objPortalPayHoliday = new BRASAVEL.clsPortalPayHoliday();
            BRASAVEL.clsPortalPaySAP objPortalPaySAP = new BRASAVEL.clsPortalPaySAP();
            BRASAVEL.clsPortalPaySMP objPortalPaySMP = new BRASAVEL.clsPortalPaySMP();
            BRASAVEL.clsPortalPayNI objPortalPayNI = new BRASAVEL.clsPortalPayNI();
            BRASAVEL.clsPortalPayPensionFund objPortalPayNPF = new BRASAVEL.clsPortalPayPensionFund();
            BRASAVEL.clsPortalPaySPP objPortalPaySPP = new BRASAVEL.clsPortalPaySPP();
            BRASAVEL.clsPortalPaySharedPL objPortalPaySharedPL = new BRASAVEL.clsPortalPaySharedPL();
            BRASAVEL.clsPortalPaySick objPortalPaySick = new BRASAVEL.clsPortalPaySick();

            // These typed tables are also shared across pay rows. Each category block clears its
            // table after converting it, so the table is empty again before the next pay row's
            // lookup fills it.
            vwPortalPayDataTable dtbPortalPay = new vwPortalPayDataTable();
            vwPortalPayAdditionDeductionDataTable dtbPortalPayAdditionDeduction = new vwPortalPayAdditionDeductionDataTable();
            vwPortalPayAEODataTable dtbPortalPayAEO = new vwPortalPayAEODataTable();
            vwPortalPayHolidayDataTable dtbPortalPayHoliday = new vwPortalPayHolidayDataTable();
            vwPortalPaySAPDataTable dtbPortalPaySAP = new vwPortalPaySAPDataTable();
            vwPortalPaySMPDataTable dtbPortalPaySMP = new vwPortalPaySMPDataTable();
            vwPortalPayNIDataTable dtbPortalPayNI = new vwPortalPayNIDataTable();
            vwPortalPayPensionFundDataTable dtbPortalPayNPF = new vwPortalPayPensionFundDataTable();
            vwPortalPaySPPDataTable dtbPortalPaySPP = new vwPortalPaySPPDataTable();
            vwPortalPaySharedPLDataTable dtbPortalPaySharedPL = new vwPortalPaySharedPLDataTable();
            vwPortalPaySickDataTable dtbPortalPaySick = new vwPortalPaySickDataTable();

            // These instances mainly supply GetType() to the conversion calls. The Pay instance is
            // replaced for every row.
            BRASAVEL.Classes.WebAPI.Standard.Pay clsPay = new BRASAVEL.Classes.WebAPI.Standard.Pay();
            BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction clsPayAdditionDeduction = new BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction();
            BRASAVEL.Classes.WebAPI.Standard.PayAEO clsPayAEO = new BRASAVEL.Classes.WebAPI.Standard.PayAEO();
            BRASAVEL.Classes.WebAPI.Standard.PayHoliday clsPayHoliday = new BRASAVEL.Classes.WebAPI.Standard.PayHoliday();
            BRASAVEL.Classes.WebAPI.Standard.PayNI clsPayNI = new BRASAVEL.Classes.WebAPI.Standard.PayNI();
            BRASAVEL.Classes.WebAPI.Standard.PayPensionFund clsPayNPF = new BRASAVEL.Classes.WebAPI.Standard.PayPensionFund();
            BRASAVEL.Classes.WebAPI.Standard.PaySAP clsPaySAP = new BRASAVEL.Classes.WebAPI.Standard.PaySAP();
            BRASAVEL.Classes.WebAPI.Standard.PaySharedPL clsPaySharedPL = new BRASAVEL.Classes.WebAPI.Standard.PaySharedPL();
            BRASAVEL.Classes.WebAPI.Standard.PaySick clsPaySick = new BRASAVEL.Classes.WebAPI.Standard.PaySick();
            BRASAVEL.Classes.WebAPI.Standard.PaySMP clsPaySMP = new BRASAVEL.Classes.WebAPI.Standard.PaySMP();
            BRASAVEL.Classes.WebAPI.Standard.PaySPP clsPaySPP = new BRASAVEL.Classes.WebAPI.Standard.PaySPP();

            // Replaced per pay row below. This declaration only gives the variable a starting
            // value.
            BRASAVEL.Classes.WebAPI.Complex.PayComplete clsPayComplete = new BRASAVEL.Classes.WebAPI.Complex.PayComplete();

            // Each list is overwritten by the conversion result in its category block. The list
            // created here never reaches rlsPayComplex unless it is replaced first.
            List<BRASAVEL.Classes.WebAPI.Standard.Pay> clsPayList = new List<BRASAVEL.Classes.WebAPI.Standard.Pay>();
            List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction> clsPayAdditionDeductionList = new List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction>();
            List<BRASAVEL.Classes.WebAPI.Standard.PayAEO> clsPayAEOList = new List<BRASAVEL.Classes.WebAPI.Standard.PayAEO>();
            List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday> clsPayHolidayList = new List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday>();
            List<BRASAVEL.Classes.WebAPI.Standard.PayNI> clsPayNIList = new List<BRASAVEL.Classes.WebAPI.Standard.PayNI>();
            List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund> clsPayNPFList = new List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund>();
            List<BRASAVEL.Classes.WebAPI.Standard.PaySAP> clsPaySAPList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySAP>();
            List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL> clsPaySharedPLList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL>();
            List<BRASAVEL.Classes.WebAPI.Standard.PaySick> clsPaySickList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySick>();
            List<BRASAVEL.Classes.WebAPI.Standard.PaySMP> clsPaySMPList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySMP>();
            List<BRASAVEL.Classes.WebAPI.Standard.PaySPP> clsPaySPPList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySPP>();

            try
            {
                // The status and employee key are passed straight through as the query filter. The
                // rows land in dtbPortalPay through the ref argument.
                if (objPortalPay.GetPortalPayPendingUploadByEmployee(enmPortalRowStatus, vlngFKEmployee, ref dtbPortalPay))
                {
                    // One PayComplete is appended per pending pay row, even when no category has
                    // rows. For example, two pending pay rows for the employee add two entries to
                    // rlsPayComplex.
                    foreach (vwPortalPayRow drPP in dtbPortalPay.Rows)
                    {
                        //Pay
                        clsPay = new BRASAVEL.Classes.WebAPI.Standard.Pay();
                        // The pay row's columns are mapped onto an object of the Pay type. The
                        // cast is needed because the call's result is not typed as Pay.
                        clsPay = (BRASAVEL.Classes.WebAPI.Standard.Pay)BRASAVEL.clsConversion.PopulateObjectFromDataRow(drPP, clsPay.GetType(), true);

                        //Complete object
                        clsPayComplete = new BRASAVEL.Classes.WebAPI.Complex.PayComplete();
                        // A new PayComplete is created for each row. Reusing one instance would
                        // make every entry in rlsPayComplex refer to the same object, holding only
                        // the last row's data.
                        clsPayComplete.Pay = clsPay;
                        



                        //Addition/Deduction
                        if (objPortalPayAdditionDeduction.GetPortalPayAdditionDeductionRowByPay(drPP.lngPKPay, ref dtbPortalPayAdditionDeduction))
                        {
                            clsPayAdditionDeductionList = new List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction>();
                            // This block passes the typed table itself to the converter. The other
                            // categories pass the result of CopyToDataTable() instead.
                            clsPayAdditionDeductionList = (List<BRASAVEL.Classes.WebAPI.Standard.PayAdditionDeduction>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPayAdditionDeduction, clsPayAdditionDeduction.GetType(), true);

                            // Attaches the converted list to the current pay's PayComplete. It is
                            // never shared with other pays, because the next conversion produces a
                            // fresh list.
                            clsPayComplete.PayAdditionDeductions = clsPayAdditionDeductionList;

                            // Clearing here keeps this pay's addition/deduction rows out of the
                            // table before the next pay row's lookup.
                            dtbPortalPayAdditionDeduction.Rows.Clear();
                        }
                        
                        //AEO
                        if (objPortalPayAEO.GetPortalPayAEORowByPay(drPP.lngPKPay, ref dtbPortalPayAEO))
                        {
                            clsPayAEOList = new List<BRASAVEL.Classes.WebAPI.Standard.PayAEO>();
                            // The typed table's rows are copied into a DataTable before
                            // conversion. The list is built from that copy, not from
                            // dtbPortalPayAEO directly.
                            clsPayAEOList = (List<BRASAVEL.Classes.WebAPI.Standard.PayAEO>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPayAEO.CopyToDataTable(), clsPayAEO.GetType(), true);

                            clsPayComplete.PayAEOs = clsPayAEOList;

                            // Empties the shared AEO table before the next pay row's lookup.
                            dtbPortalPayAEO.Rows.Clear();
                        }

                        //Holiday
                        if (objPortalPayHoliday.GetPortalPayHolidayRowByPay(drPP.lngPKPay, ref dtbPortalPayHoliday))
                        {
                            clsPayHolidayList = new List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday>();
                            // Same pattern as AEO, for holiday rows belonging to this pay.
                            clsPayHolidayList = (List<BRASAVEL.Classes.WebAPI.Standard.PayHoliday>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPayHoliday.CopyToDataTable(), clsPayHoliday.GetType(), true);

                            clsPayComplete.PayHolidays = clsPayHolidayList;

                            // Empties the shared holiday table before the next pay row's lookup.
                            dtbPortalPayHoliday.Rows.Clear();
                        }
                        
                        //NI
                        if (objPortalPayNI.GetPortalPayNIRowByPay(drPP.lngPKPay, ref dtbPortalPayNI))
                        {
                            clsPayNIList = new List<BRASAVEL.Classes.WebAPI.Standard.PayNI>();
                            // Same pattern, for NI rows belonging to this pay.
                            clsPayNIList = (List<BRASAVEL.Classes.WebAPI.Standard.PayNI>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPayNI.CopyToDataTable(), clsPayNI.GetType(), true);

                            clsPayComplete.PayNIs = clsPayNIList;

                            // Empties the shared NI table before the next pay row's lookup.
                            dtbPortalPayNI.Rows.Clear();
                        }

                        // Pension Fund
                        if (objPortalPayNPF.GetPortalPayPensionFundRowByPay(drPP.lngPKPay, ref dtbPortalPayNPF))
                        {
                            clsPayNPFList = new List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund>();
                            // The converted rows are attached to PayPensionFunds. The local names
                            // use NPF for this category.
                            clsPayNPFList = (List<BRASAVEL.Classes.WebAPI.Standard.PayPensionFund>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPayNPF.CopyToDataTable(), clsPayNPF.GetType(), true);

                            clsPayComplete.PayPensionFunds = clsPayNPFList;

                            // Empties the shared pension fund table before the next pay row's
                            // lookup.
                            dtbPortalPayNPF.Rows.Clear();
                        }

                        
                        //SAP
                        if (objPortalPaySAP.GetPortalPaySAPRowByPay(drPP.lngPKPay, ref dtbPortalPaySAP))
                        {
                            clsPaySAPList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySAP>();
                            // Same pattern, for SAP rows belonging to this pay.
                            clsPaySAPList = (List<BRASAVEL.Classes.WebAPI.Standard.PaySAP>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPaySAP.CopyToDataTable(), clsPaySAP.GetType(), true);

                            clsPayComplete.PaySAPs = clsPaySAPList;

                            // Empties the shared SAP table before the next pay row's lookup.
                            dtbPortalPaySAP.Rows.Clear();
                        }

                        //Shared PL
                        if (objPortalPaySharedPL.GetPortalPaySharedPLByPay(drPP.lngPKPay, ref dtbPortalPaySharedPL))
                        {
                            clsPaySharedPLList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL>();
                            // Converts the rows returned by GetPortalPaySharedPLByPay. That
                            // lookup's name lacks "Row", but it is used exactly like the others.
                            clsPaySharedPLList = (List<BRASAVEL.Classes.WebAPI.Standard.PaySharedPL>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPaySharedPL.CopyToDataTable(), clsPaySharedPL.GetType(), true);

                            clsPayComplete.PaySharedPLs = clsPaySharedPLList;

                            // Empties the shared shared PL table before the next pay row's lookup.
                            dtbPortalPaySharedPL.Rows.Clear();
                        }

                        //Sick
                        if (objPortalPaySick.GetPortalPaySickRowByPay(drPP.lngPKPay, ref dtbPortalPaySick))
                        {
                            clsPaySickList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySick>();
                            // Same pattern, for sick rows belonging to this pay.
                            clsPaySickList = (List<BRASAVEL.Classes.WebAPI.Standard.PaySick>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPaySick.CopyToDataTable(), clsPaySick.GetType(), true);

                            clsPayComplete.PaySicks = clsPaySickList;

                            // Empties the shared sick table before the next pay row's lookup.
                            dtbPortalPaySick.Rows.Clear();
                        }

                        //SMP
                        if (objPortalPaySMP.GetPortalPaySMPRowByPay(drPP.lngPKPay, ref dtbPortalPaySMP))
                        {
                            clsPaySMPList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySMP>();
                            // Same pattern, for SMP rows belonging to this pay.
                            clsPaySMPList = (List<BRASAVEL.Classes.WebAPI.Standard.PaySMP>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPaySMP.CopyToDataTable(), clsPaySMP.GetType(), true);

                            clsPayComplete.PaySMPs = clsPaySMPList;

                            // Empties the shared SMP table before the next pay row's lookup.
                            dtbPortalPaySMP.Rows.Clear();
                        }

                        //SPP
                        if (objPortalPaySPP.GetPortalPaySPPRowByPay(drPP.lngPKPay, ref dtbPortalPaySPP))
                        {
                            clsPaySPPList = new List<BRASAVEL.Classes.WebAPI.Standard.PaySPP>();
                            // Same pattern, for SPP rows belonging to this pay. This is the last
                            // category attached.
                            clsPaySPPList = (List<BRASAVEL.Classes.WebAPI.Standard.PaySPP>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtbPortalPaySPP.CopyToDataTable(), clsPaySPP.GetType(), true);

                            clsPayComplete.PaySPPs = clsPaySPPList;

                            dtbPortalPaySPP.Rows.Clear();
                        }

                        // Appended after all ten categories are checked. rlsPayComplex is never
                        // cleared here, so entries already in the caller's list are kept and new
                        // ones follow them.
                        rlsPayComplex.Add(clsPayComplete);
                       
                    }

                    // The pay table is cleared after the foreach ends. Clearing inside the loop
                    // would change the rows collection while it is being enumerated.
                    dtbPortalPay.Rows.Clear();
                }
                else
                {
                    // Reached when the pending-pay query returns false. In that case rlsPayComplex
                    // is left untouched.
                    blnRtn = false;
                }

            }
            catch (Exception ex)
            {
                // Hands the exception back to the caller, so an exception never reaches the return
                // statement. Any entries appended before the failure remain in rlsPayComplex.
                throw ex;
            }

            // True unless the pending-pay query returned false.
            return blnRtn;
        }

        /// <summary>
        /// Gets the payroll upload for a company
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="rlsPayComplex"></param>
        /// <returns></returns>
        private bool GetComplexPayUploadByCompany(int vlngFKCompany, PortalRowStatus enmPortalRowStatus, bool vblnDetailedOutputLog,
            ref List<BRASAVEL.Classes.WebAPI.Complex.PayComplete> rlsPayComplex, ref List<clsBLLMessage> rlsMessages)
        {
            // Same contract as the employee method: true unless the pending-pay query returns
            // false.
            bool blnRtn = true;

            // Only the pay query object is needed here. Category lookups happen inside
            // AddPayRecordToPaymentList.
            BRASAVEL.clsPortalPay objPortalPay = new BRASAVEL.clsPortalPay();
            vwPortalPayDataTable dtbPortalPay = new vwPortalPayDataTable();

            try
            {
                // Filters pending pay rows by status and company instead of by employee.
                if (objPortalPay.GetPortalPayPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref dtbPortalPay))
                {
                    foreach (vwPortalPayRow drPP in dtbPortalPay.Rows)
                    {
                       // Each row is passed with the same ref list, so one list accumulates
                       // entries for every pay row of the company.
                       AddPayRecordToPaymentList(drPP, ref rlsPayComplex);
                    }

                    // Cleared after enumeration completes, for the same reason as in the employee
                    // method.
                    dtbPortalPay.Rows.Clear();
                }
                else
                {
                    // Reached when the company query returns false. No entries are added in that
                    // case.
                    blnRtn = false;
                }

            }
            catch (Exception ex)
            {
                // Rethrows to the caller. Rows already added before the exception stay in
                // rlsPayComplex.
                throw ex;
            }

            // True unless the company query returned false.
            return blnRtn;
        }

        /// <summary>
        /// Gets the data for all payroll records to be sent
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="rlsPayComplex"></param>
        /// <returns></returns>
        private bool GetComplexPayUploadByCompanyAndTaxPeriod(int vlngFKCompany, int intTaxPeriod, PayFrequency enmPayFrequency, PortalRowStatus enmPortalRowStatus, 
            bool vblnDetailedOutputLog,
            ref List<BRASAVEL.Classes.WebAPI.Complex.PayComplete> rlsPayComplex, ref List<clsBLLMessage> rlsMessages)
        {

            // Follows the company method, narrowed further by tax period and pay frequency.
            bool blnRtn = true;

            BRASAVEL.clsPortalPay objPortalPay = new BRASAVEL.clsPortalPay();
            vwPortalPayDataTable dtbPortalPay = new vwPortalPayDataTable();

            try
            {
                // intTaxPeriod and enmPayFrequency are passed through unchanged as extra filters.
                // Rows must match the status, company, period and frequency to be returned.
                if (objPortalPay.GetPortalPayPendingUploadByCompanyAndTaxPeriod(enmPortalRowStatus, vlngFKCompany, intTaxPeriod, enmPayFrequency, ref dtbPortalPay))
                {
                    foreach (vwPortalPayRow drPP in dtbPortalPay.Rows)
                    {
                        // Per-row assembly is the same as in the company method, appending to the
                        // caller's list.
                        AddPayRecordToPaymentList(drPP, ref rlsPayComplex);
                    }

                    // Cleared after the loop finishes enumerating the rows.
                    dtbPortalPay.Rows.Clear();
                }
                else
                {
                    // Reached when the query returns false. rlsPayComplex is then left as the
                    // caller passed it.
                    blnRtn = false;
                }
            }
            catch (Exception ex)
            {
                // Rethrows to the caller. Partial results added before the exception remain in the
                // list.
                throw ex;
            }

            // True unless the tax period query returned false.
            return blnRtn;
        }

        #endregion
    }
}
