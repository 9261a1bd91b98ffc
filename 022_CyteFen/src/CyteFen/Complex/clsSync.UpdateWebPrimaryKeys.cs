/*
 * Takes the per-record results returned by an upload and passes each group to its matching
 * clsPortal helper, so that local records receive their web primary keys. All messages go into the
 * caller's shared lsBLLMessage list. There are four overloads of UpdateWebPrimaryKeys: one for a
 * single child-entity result, and one each for company, employee and pay result lists. The company
 * and employee overloads write the parent's key first and gate the children on that outcome. The
 * bool overloads return false when a parent key update fails, while the pay overload returns how
 * many pay rows were updated.
 */
using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Complex;
using GalneRen.Portal;
using Enums = GalneRen.Portal.Enums;
using System.Collections.Generic;

namespace CyteFen.Complex
{
    public partial class clsSync
    {
        #region Methods

        /// <summary>
        /// Handles one child-entity response that has no parent record of its own. A new helper is
        /// created for each group that is present. The Process calls' outcomes are not read and
        /// blResult is never changed, so this overload returns true.
        /// </summary>
        private bool UpdateWebPrimaryKeys(ChildEntityCompleteResult objChildEntityCompleteResponse, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blResult = true;

            // A null group means the response carried nothing of that kind, so its helper is
            // skipped. For example, a response with only Departments set runs just
            // ProcessDepartmentResults.
            if (objChildEntityCompleteResponse.AdditionDeductions != null)
            {
                clsPortalAdditionDeduction objPortalAdditionDeduction = new clsPortalAdditionDeduction();
                objPortalAdditionDeduction.ProcessAdditionDeductionResults(objChildEntityCompleteResponse.AdditionDeductions, ref lsBLLMessage);
            }

            if (objChildEntityCompleteResponse.AEGroups != null)
            {
                clsPortalAEGroup objPortalAEGroup = new clsPortalAEGroup();
                objPortalAEGroup.ProcessAEGroupResults(objChildEntityCompleteResponse.AEGroups, ref lsBLLMessage);
            }

            if (objChildEntityCompleteResponse.Departments != null)
            {
                clsPortalDepartment objPortalDepartment = new clsPortalDepartment();
                objPortalDepartment.ProcessDepartmentResults(objChildEntityCompleteResponse.Departments, ref lsBLLMessage);
            }

            if (objChildEntityCompleteResponse.Divisions != null)
            {
                clsPortalDivision objPortalDivision = new clsPortalDivision();
                objPortalDivision.ProcessDivisionResults(objChildEntityCompleteResponse.Divisions, ref lsBLLMessage);
            }

            if (objChildEntityCompleteResponse.EOYTotals != null)
            {
                clsPortalEOYTotal objPortalEOYTotal = new clsPortalEOYTotal();
                objPortalEOYTotal.ProcessEOYTotalResults(objChildEntityCompleteResponse.EOYTotals, ref lsBLLMessage);
            }

            if (objChildEntityCompleteResponse.Locations != null)
            {
                clsPortalLocation objPortalLocation = new clsPortalLocation();
                objPortalLocation.ProcessLocationResults(objChildEntityCompleteResponse.Locations, ref lsBLLMessage);
            }

            if (objChildEntityCompleteResponse.PaymentSources != null)
            {
                clsPortalPaymentSource objPortalPaymentSource = new clsPortalPaymentSource();
                objPortalPaymentSource.ProcessPaymentSourceResults(objChildEntityCompleteResponse.PaymentSources, ref lsBLLMessage);
            }

            if (objChildEntityCompleteResponse.PensionFunds != null)
            {
                clsPortalPensionFund objPortalPensionFund = new clsPortalPensionFund();
                objPortalPensionFund.ProcessPensionFundResults(objChildEntityCompleteResponse.PensionFunds, ref lsBLLMessage);
            }

            // Employee pension funds are handled here as well as in the employee overload, but not
            // in the company overload.
            if (objChildEntityCompleteResponse.EmployeePensionFunds != null)
            {
                clsPortalEmployeePensionFund objPortalEmployeeEPensionFund = new clsPortalEmployeePensionFund();
                objPortalEmployeeEPensionFund.ProcessEmployeePensionFundResults(objChildEntityCompleteResponse.EmployeePensionFunds, ref lsBLLMessage);
            }

            return blResult;
        }

        /// <summary>
        /// The helpers are created once before the loop and reused for every company in the list.
        /// </summary>
        private bool UpdateWebPrimaryKeys(List<CompanyCompleteResult> lsCompanyCompleteResponse, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blResult = true;

            clsPortalAdditionDeduction objPortalAdditionDeduction = new clsPortalAdditionDeduction();
            clsPortalAEGroup objPortalAEGroup = new clsPortalAEGroup();
            clsPortalCompany objPortalCompany = new clsPortalCompany();
            clsPortalDepartment objPortalDepartment = new clsPortalDepartment();
            clsPortalDivision objPortalDivision = new clsPortalDivision();
            clsPortalEOYTotal objPortalEOYTotal = new clsPortalEOYTotal();
            clsPortalLocation objPortalLocation = new clsPortalLocation();
            clsPortalPaymentSource objPortalPaymentSource = new clsPortalPaymentSource();
            clsPortalPensionFund objPortalPensionFund = new clsPortalPensionFund();

            foreach (CompanyCompleteResult objCompanyCompleteResponse in lsCompanyCompleteResponse)
            {
                // A company the server marked Failed is reported as an "Upload Error" using the
                // server's strMessage. Its children are then skipped, and blResult is left
                // unchanged for it.
                if (objCompanyCompleteResponse.Company.enmStatus == Enums.RecordStatus.Failed)
                {
                    lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Company", objCompanyCompleteResponse.Company.strMessage, clsEnum.enmMessageType.Error));
                }
                else if (!objPortalCompany.UpdateCompanyWPK(objCompanyCompleteResponse.Company, ref lsBLLMessage))
                {
                    // If the local company key cannot be written, that company's children are
                    // skipped because they would have no local parent key. The loop still goes on
                    // to the next company.
                    blResult = false;
                }
                else
                {
                    // Child groups are passed on without the null checks used in the child-entity
                    // overload, so null handling is left to each Process method.
                    objPortalAdditionDeduction.ProcessAdditionDeductionResults(objCompanyCompleteResponse.AdditionDeductions, ref lsBLLMessage);
                    objPortalAEGroup.ProcessAEGroupResults(objCompanyCompleteResponse.AEGroups, ref lsBLLMessage);
                    objPortalDepartment.ProcessDepartmentResults(objCompanyCompleteResponse.Departments, ref lsBLLMessage);
                    objPortalDivision.ProcessDivisionResults(objCompanyCompleteResponse.Divisions, ref lsBLLMessage);
                    objPortalEOYTotal.ProcessEOYTotalResults(objCompanyCompleteResponse.EOYTotals, ref lsBLLMessage);
                    objPortalLocation.ProcessLocationResults(objCompanyCompleteResponse.Locations, ref lsBLLMessage);
                    objPortalPaymentSource.ProcessPaymentSourceResults(objCompanyCompleteResponse.PaymentSources, ref lsBLLMessage);
                    objPortalPensionFund.ProcessPensionFundResults(objCompanyCompleteResponse.PensionFunds, ref lsBLLMessage);
                }
            }

            return blResult;
        }

        /// <summary>
        /// Mirrors the company overload for employees, where the only child group is the employee
        /// pension funds.
        /// </summary>
        private bool UpdateWebPrimaryKeys(List<EmployeeCompleteResult> lsEmployeeCompleteResponse, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blResult = true;

            clsPortalEmployee objPortalEmployee = new clsPortalEmployee();
            clsPortalEmployeePensionFund objPortalEmployeePensionFund = new clsPortalEmployeePensionFund();

            foreach (EmployeeCompleteResult objEmployeeCompleteResponse in lsEmployeeCompleteResponse)
            {
                // A server-side failure is recorded as a message only. It does not make the method
                // return false.
                if (objEmployeeCompleteResponse.Employee.enmStatus == Enums.RecordStatus.Failed)
                {
                    lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Employee", objEmployeeCompleteResponse.Employee.strMessage, clsEnum.enmMessageType.Error));
                }
                else
                {
                    // A false result here marks the whole call as failed, but it does not stop the
                    // pension-fund step below.
                    if (!objPortalEmployee.UpdateEmployeeWPK(objEmployeeCompleteResponse.Employee, ref lsBLLMessage))
                    {
                        blResult = false;
                    }

                    // Pension funds are processed whenever the employee carries a positive web
                    // key, even if the local update just above returned false. For example, intWPK
                    // = 42 with UpdateEmployeeWPK returning false still processes its funds,
                    // whereas intWPK = 0 skips them.
                    if (objEmployeeCompleteResponse.Employee.intWPK > 0)
                    {
                        objPortalEmployeePensionFund.ProcessEmployeePensionFundResults(objEmployeeCompleteResponse.EmployeePensionFunds, ref lsBLLMessage);
                    }
                }
            }

            return blResult;
        }

        /// <summary>
        /// Returns a count instead of a flag. Failed results and pays whose local update returns
        /// false are not counted. For example, three pays where one is Failed, one fails to update
        /// and one succeeds give 1.
        /// </summary>
        private int UpdateWebPrimaryKeys(List<PayCompleteResult> lsPayCompleteResponse, ref List<clsBLLMessage> lsBLLMessage)
        {
            int intRowUpdateCount = 0;

            clsPortalPay objPortalPay = new clsPortalPay();

            foreach (PayCompleteResult objPayCompleteResponse in lsPayCompleteResponse)
            {
                // Only the server's failure message is added here. Any detail about a local update
                // failure is left to UpdatePayWPK, which receives the same message list.
                if (objPayCompleteResponse.Pay.enmStatus == Enums.RecordStatus.Failed)
                {
                    lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Pay", objPayCompleteResponse.Pay.strMessage, clsEnum.enmMessageType.Error));
                }
                else if (!objPortalPay.UpdatePayWPK(objPayCompleteResponse.Pay, ref lsBLLMessage))
                {
                }
                else intRowUpdateCount++;
            }

            // The count can be 0 for an empty list or for a list where every pay failed, so
            // callers cannot tell those two cases apart from this value.
            return intRowUpdateCount;
        }

        #endregion
    }
}
