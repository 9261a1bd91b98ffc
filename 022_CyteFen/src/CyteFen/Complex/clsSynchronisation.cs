/*
 * Builds upload payloads for the portal from rows that carry a given PortalRowStatus. The company
 * routine reads the company's pending view row. Keyed on that row's lngPKCompany, it then reads
 * each pending child set, converts everything into WebAPI objects through BRASAVEL.clsConversion,
 * adds settings read from the company table, and appends one CompanyComplete to the caller's list.
 * The two employee routines, one filtered by company and one across all companies, do the same per
 * employee row: they attach that employee's pending pension funds, set the UK resident flag, and
 * append an EmployeeComplete. Each bool routine returns false only when its top-level lookup finds
 * no row, and lets any exception reach the caller.
 */
namespace CyteFen.Complex
{
    using System;
    using System.Data;
    using System.Linq;
    using System.Collections.Generic;
    using BRASAVEL;
    using BRASAVEL.Classes.WebAPI;
    using BRASAVEL.Classes.WebAPI.Standard;
    using BRASAVEL.Classes.WebAPI.Complex;
    using DORVAVO.Datasets.Standard;
    using DORVAVO.Datasets.Extended;
    using GalneRen.Portal.Enums;

    public partial class clsSync
    {
        #region Methods

        #region XML save recall

        #region GetComplexCompanyPendingUpload

        /// <summary>
        /// The method to get the portal company ready to update records for a company.
        /// </summary>
        /// <returns>True if the company was found and added to the list.</returns>
        private bool GetComplexCompanyPendingUploadByCompany(int intPKCompany, PortalRowStatus enmPortalRowStatus, bool vblnDetailedOutputLog, ref List<CompanyComplete> lsCompanyComplete, ref List<clsBLLMessage> rlsMessages)
        {
            // Starts true and becomes false only in the else branch below, so a company whose
            // child lookups all come back empty still counts as found.
            bool blnReturn = true;
            List<clsBLLMessage> lsMessages = new List<clsBLLMessage>();

            // One data-access helper per portal view; each Get...PendingUpload call below fills
            // the typed table passed by ref, and its bool result decides whether that set is
            // converted.
            clsPortalCompany objPortalCompany = new clsPortalCompany();
            clsPortalAEGroup objPortalAEGroup = new clsPortalAEGroup();
            clsPortalPaymentSource objPortalPaymentSource = new clsPortalPaymentSource();
            clsPortalAdditionDeduction objPortalAdditionDeduction = new clsPortalAdditionDeduction();
            clsPortalDivision objPortalDivision = new clsPortalDivision();
            clsPortalDepartment objPortalDepartment = new clsPortalDepartment();
            clsPortalLocation objPortalLocation = new clsPortalLocation();
            clsPortalEOYTotal objPortalEOYTotal = new clsPortalEOYTotal();
            clsPortalPensionFund objPortalPensionFund = new clsPortalPensionFund();

            //Datasets
            dstxPortalCompany.vwPortalCompanyDataTable dtPortalCompany = new dstxPortalCompany.vwPortalCompanyDataTable();
            dstxPortalAEGroup.vwPortalAEGroupDataTable dtPortalAEGroup = new dstxPortalAEGroup.vwPortalAEGroupDataTable();
            dstxPortalPaymentSource.vwPortalPaymentSourceDataTable dtPortalPaymentSource = new dstxPortalPaymentSource.vwPortalPaymentSourceDataTable();
            dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable dtPortalAdditionDeduction = new dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable();
            dstxPortalDivision.vwPortalDivisionDataTable dtPortalDivision = new dstxPortalDivision.vwPortalDivisionDataTable();
            dstxPortalDepartment.vwPortalDepartmentDataTable dtPortalDepartment = new dstxPortalDepartment.vwPortalDepartmentDataTable();
            dstxPortalLocation.vwPortalLocationDataTable dtPortalLocation = new dstxPortalLocation.vwPortalLocationDataTable();
            dstxPortalEOYTotal.vwPortalEOYTotalDataTable dtPortalEOYTotal = new dstxPortalEOYTotal.vwPortalEOYTotalDataTable();
            dstxPortalPensionFund.vwPortalPensionFundDataTable dtPortalPensionFund = new dstxPortalPensionFund.vwPortalPensionFundDataTable();

            //Classes
            CompanyComplete objCompanyComplex = new CompanyComplete();
            Company objCompanyStandard = new Company();
            // Filled in place by GetCompanySettingFromCompanyDataRow from the company table rather
            // than from the portal view, so it is never left as the bare default on the success
            // path.
            CompanySetting objCompanySettingStandard = new CompanySetting();
            AEGroup objAEGroupStandard = new AEGroup();
            PaymentSource objPaymentSourceStandard = new PaymentSource();
            AdditionDeduction objAdditionDeductionStandard = new AdditionDeduction();
            Department objDepartmentStandard = new Department();
            Division objDivisionStandard = new Division();
            EOYTotal objEOYTotalStandard = new EOYTotal();
            Location objLocationStandard = new Location();
            PensionFund objPensionFundStandard = new PensionFund();
            // These empty lists are the fallbacks: if a child lookup returns false, its list stays
            // as created here, so every collection property of the CompanyComplete receives a
            // non-null list.
            List<AEGroup> lsAEGroupStandard = new List<AEGroup>();
            List<PaymentSource> lsPaymentSourceStandard = new List<PaymentSource>();
            List<AdditionDeduction> lsAdditionDeductionStandard = new List<AdditionDeduction>();
            List<Department> lsDepartmentStandard = new List<Department>();
            List<Division> lsDivisionStandard = new List<Division>();
            List<EOYTotal> lsEOYTotalStandard = new List<EOYTotal>();
            List<Location> lsLocationStandard = new List<Location>();
            List<PensionFund> lsPensionFundStandard = new List<PensionFund>();
            List<EmployeeComplete> lsEmployeeComplex = new List<EmployeeComplete>();

            try
            {
                // The status and company key select the pending row; when nothing matches, nothing
                // is added to the caller's list and the method returns false.
                if (objPortalCompany.GetPortalCompanyRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dtPortalCompany))
                {
                    // Only the first row is used, and the child queries below are keyed on this
                    // row's lngPKCompany rather than on the intPKCompany argument itself.
                    dstxPortalCompany.vwPortalCompanyRow drPortalCompany = dtPortalCompany[0];
                    // PopulateObjectFromDataRow maps the view row onto an instance of the supplied
                    // type, which is cast back to Company.
                    objCompanyStandard = (Company)BRASAVEL.clsConversion.PopulateObjectFromDataRow(drPortalCompany, new Company().GetType(), true);

                    //Get additional properties to pass to portal from row
                    this.GetCompanySettingFromCompanyDataRow(intPKCompany, ref objCompanySettingStandard);

                    // Additions Deductions
                    if (objPortalAdditionDeduction.GetPortalAdditionDeductionRowsPendingUploadByCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalAdditionDeduction))
                    {
                        // The list created here is replaced at once by the converted one;
                        // CopyToDataTable turns the typed rows into a plain DataTable for the list
                        // converter and throws InvalidOperationException on an empty sequence, so
                        // this step depends on the getter reporting true only when it returned
                        // rows.
                        lsAdditionDeductionStandard = new List<AdditionDeduction>();
                        lsAdditionDeductionStandard = (List<AdditionDeduction>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalAdditionDeduction.CopyToDataTable<dstxPortalAdditionDeduction.vwPortalAdditionDeductionRow>(), new AdditionDeduction().GetType(), true);
                        // Clearing drops the rows once they have been copied into objects; the
                        // same convert-then-clear pattern repeats for every child set below.
                        dtPortalAdditionDeduction.Clear();
                    }

                    // AE Groups
                    if (objPortalAEGroup.GetPortalAEGroupRowsPendingUploadByCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalAEGroup))
                    {
                        lsAEGroupStandard = new List<AEGroup>();
                        lsAEGroupStandard = (List<AEGroup>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalAEGroup.CopyToDataTable<dstxPortalAEGroup.vwPortalAEGroupRow>(), new AEGroup().GetType(), true);
                        dtPortalAEGroup.Clear();
                    }

                    // Payment Sources
                    if (objPortalPaymentSource.GetPortalPaymentSourceRowsPendingUploadByWFKCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalPaymentSource))
                    {
                        // Payment sources use a differently named getter, keyed by WFK company,
                        // but it is passed the same lngPKCompany value as the other child lookups.
                        lsPaymentSourceStandard = new List<PaymentSource>();
                        lsPaymentSourceStandard = (List<PaymentSource>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalPaymentSource.CopyToDataTable<dstxPortalPaymentSource.vwPortalPaymentSourceRow>(), new PaymentSource().GetType(), true);
                        dtPortalPaymentSource.Clear();
                    }

                    //Divisions
                    if (objPortalDivision.GetPortalDivisionRowsPendingUploadByCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalDivision))
                    {
                        lsDivisionStandard = new List<Division>();
                        lsDivisionStandard = (List<Division>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalDivision.CopyToDataTable<dstxPortalDivision.vwPortalDivisionRow>(), new Division().GetType(), true);
                        dtPortalDivision.Clear();
                    }

                    //Departments
                    if (objPortalDepartment.GetPortalDepartmentRowsPendingUploadByCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalDepartment))
                    {
                        lsDepartmentStandard = new List<Department>();
                        lsDepartmentStandard = (List<Department>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalDepartment.CopyToDataTable<dstxPortalDepartment.vwPortalDepartmentRow>(), new Department().GetType(), true);
                        dtPortalDepartment.Clear();
                    }

                    //Locations
                    if (objPortalLocation.GetPortalLocationRowsPendingUploadByCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalLocation))
                    {
                        lsLocationStandard = new List<Location>();
                        lsLocationStandard = (List<Location>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalLocation.CopyToDataTable<dstxPortalLocation.vwPortalLocationRow>(), new Location().GetType(), true);
                        dtPortalLocation.Clear();
                    }

                    //EOYTotals
                    if (objPortalEOYTotal.GetPortalEOYTotalRowsPendingUploadByCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalEOYTotal))
                    {
                        lsEOYTotalStandard = new List<EOYTotal>();
                        lsEOYTotalStandard = (List<EOYTotal>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalEOYTotal.CopyToDataTable<dstxPortalEOYTotal.vwPortalEOYTotalRow>(), new EOYTotal().GetType(), true);
                        dtPortalEOYTotal.Clear();
                    }


                    //PensionFunds
                    if (objPortalPensionFund.GetPortalPensionFundRowsPendingUploadByCompany(enmPortalRowStatus, drPortalCompany.lngPKCompany, ref dtPortalPensionFund))
                    {
                        lsPensionFundStandard = new List<PensionFund>();
                        lsPensionFundStandard = (List<PensionFund>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalPensionFund.CopyToDataTable<dstxPortalPensionFund.vwPortalPensionFundRow>(), new PensionFund().GetType(), true);
                        dtPortalPensionFund.Clear();
                    }

                    //Assign Classes
                    objCompanyComplex.Company = objCompanyStandard;
                    // All eight lists are assigned even when empty, so a consumer of
                    // CompanyComplete sees an empty collection rather than a missing one for sets
                    // with nothing pending.
                    objCompanyComplex.CompanySetting = objCompanySettingStandard;
                    objCompanyComplex.AdditionDeductions = lsAdditionDeductionStandard;
                    objCompanyComplex.AEGroups = lsAEGroupStandard;
                    objCompanyComplex.PaymentSources = lsPaymentSourceStandard;
                    objCompanyComplex.Departments = lsDepartmentStandard;
                    objCompanyComplex.Divisions = lsDivisionStandard;
                    objCompanyComplex.EOYTotals = lsEOYTotalStandard;
                    objCompanyComplex.Locations = lsLocationStandard;
                    objCompanyComplex.PensionFunds = lsPensionFundStandard;

                    // The result goes into the caller's list, so repeated calls for several
                    // companies accumulate one CompanyComplete each; nothing here checks whether
                    // the company is already in the list.
                    lsCompanyComplete.Add(objCompanyComplex);
                    // Every exception raised in this branch, including the NoNullAllowedException
                    // from the settings lookup, occurs before the Add above, so a failure leaves
                    // the caller's list without this company.
                    dtPortalCompany.Clear();
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception exPortalCompanyByPortalID)
            {
                // Rethrowing means failures surface as exceptions and never as a false result.
                throw exPortalCompanyByPortalID;
            }

            // False here means only that the company had no pending row for the given status.
            return blnReturn;
        }


        /// <summary>
        /// Gets company setting properties from company table.
        /// </summary>
        private void GetCompanySettingFromCompanyDataRow(int intPKCompany, ref CompanySetting objCompanySettingStandard)
        {
            // Reads tblCompany by primary key and copies seven columns of the same names onto the
            // settings object, which the caller owns and passes by ref.
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            // Only the first row is read; a missing company is treated as an error here rather
            // than a false result, so the caller's bool return never reports it.
            if (objCompany.GetCompanyRow(intPKCompany, ref dtCompany))
            {
                objCompanySettingStandard.lngenmEmployeeP45ReleaseTiming = dtCompany[0].lngenmEmployeeP45ReleaseTiming;
                objCompanySettingStandard.lngenmEmployeeP60ReleaseTiming = dtCompany[0].lngenmEmployeeP60ReleaseTiming;
                objCompanySettingStandard.lngenmEmployeePayslipReleaseTiming = dtCompany[0].lngenmEmployeePayslipReleaseTiming;
                objCompanySettingStandard.lngenmEmployeePortalAccess = dtCompany[0].lngenmEmployeePortalAccess;
                objCompanySettingStandard.lngenmPayslipType = dtCompany[0].lngenmPayslipType;
                objCompanySettingStandard.lngenmCompanyPortalAccess = dtCompany[0].lngenmCompanyPortalAccess;
                objCompanySettingStandard.lngenmAllowCompanyToSetRemittancePaid = dtCompany[0].lngenmAllowCompanyToSetRemittancePaid;
            }
            else
            {
                // NoNullAllowedException comes from System.Data; it propagates unchanged through
                // the caller's catch and rethrow.
                throw new NoNullAllowedException("No company returned for company setting update.");
            }
        }



        #endregion

        #region GetComplexEmployeesPendingUpload

        /// <summary>
        /// The method to get the portal employees ready to update records for a company.
        /// </summary>
        /// <returns>True if employees were found and added to the list.</returns>
        private bool GetComplexEmployeePendingUploadByCompany(int vlngFKCompany, PortalRowStatus enmPortalRowStatus, bool vblnDetailedOutputLog, ref List<EmployeeComplete> rlsEmployeeComplex, ref List<clsBLLMessage> rlsMessages)
        {
            // As in the company method, true only means the employee lookup matched; employees
            // without pending pension funds still count.
            bool blnReturn = true;
            List<clsBLLMessage> lsMessages = new List<clsBLLMessage>();
            object lockMe = new object();

            // The pension-fund table declared below is shared by every iteration of the employee
            // loop, which is why it is cleared after each use.
            clsPortalEmployee objPortalEmployee = new clsPortalEmployee();
            clsPortalEmployeePensionFund objPortalEmpPensionFund = new clsPortalEmployeePensionFund();

            //Datasets
            dstxPortalEmployee.vwPortalEmployeeDataTable dtPortalEmployee = new dstxPortalEmployee.vwPortalEmployeeDataTable();
            dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable dtPortalEmployeePensionFund = new dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable();

            //Classes
            EmployeeComplete objEmployeeComplex = new EmployeeComplete();
            List<PayComplete> lsPayComplex = new List<PayComplete>();
            Employee objEmployeeStandard = new Employee();
            EmployeePensionFund objEmployeePensionFundStandard = new EmployeePensionFund();
            List<Employee> lsEmployeeStandard = new List<Employee>();
            List<EmployeePensionFund> lsEmployeePensionFundStandard = new List<EmployeePensionFund>();
            try
            {
                // Filters pending employees by status and by vlngFKCompany; false means none
                // matched and the caller's list is left as it was.
                if (objPortalEmployee.GetPortalEmployeeRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref dtPortalEmployee))
                {
                    // Each row yields exactly one EmployeeComplete, appended in the order the
                    // table returns the rows.
                    foreach (dstxPortalEmployee.vwPortalEmployeeRow drPortalEmployee in dtPortalEmployee.Rows)
                    {
                        //Initialise objects
                        objEmployeeComplex = new EmployeeComplete();

                        // Employee
                        objEmployeeStandard = (Employee)BRASAVEL.clsConversion.PopulateObjectFromDataRow(drPortalEmployee, new Employee().GetType(), true);

                        // Employee pension fund
                        if (objPortalEmpPensionFund.GetPortalEmployeePensionFundRowsPendingUploadByEmployee(enmPortalRowStatus, drPortalEmployee.lngPKEmployee, ref dtPortalEmployeePensionFund))
                        {
                            // lsEmployeePensionFundStandard outlives the loop, but it is
                            // reassigned to a freshly converted list here and only attached in
                            // this branch, so one employee's funds are never handed to the next.
                            lsEmployeePensionFundStandard = new List<EmployeePensionFund>();
                            lsEmployeePensionFundStandard = (List<EmployeePensionFund>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalEmployeePensionFund.CopyToDataTable<dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundRow>(), new EmployeePensionFund().GetType(), true);
                            // When the getter returns false, this property keeps whatever a new
                            // EmployeeComplete starts with, unlike the company lists, which are
                            // always assigned.
                            objEmployeeComplex.EmployeePensionFunds = lsEmployeePensionFundStandard;
                            // Clearing empties the shared table so the next employee's lookup
                            // starts from no rows.
                            dtPortalEmployeePensionFund.Clear();
                        }
                        //----- Change to Booleans
                        SetEmployeesUKResidentialStatusForPortal(ref objEmployeeStandard);
                        // The flag is set before the Employee is attached;
                        // SetEmployeesUKResidentialStatusForPortal changes the object in place.
                        objEmployeeComplex.Employee = objEmployeeStandard;

                        // Appends to the caller's list, so calls for several companies accumulate
                        // their employees in one list.
                        rlsEmployeeComplex.Add(objEmployeeComplex);
                    }
                }
                else
                {
                    // Reached only when the employee lookup finds nothing; errors take the catch
                    // path instead.
                    blnReturn = false;
                }
            }
            catch (Exception exPortalEmployeeByPortalID)
            {
                // Because the exception is rethrown, a failure partway through the loop leaves the
                // employees already added in the caller's list.
                throw exPortalEmployeeByPortalID;
            }

            return blnReturn;
        }


        /// <summary>
        /// Sets blnIsUkResident to true when strForeignCountry has length 0 and otherwise leaves
        /// the value mapped from the row. For example, length 0 gives true, while "FR" keeps
        /// whatever blnIsUkResident the conversion produced. The ref parameter is only read and
        /// mutated, never reassigned.
        /// </summary>
        private void SetEmployeesUKResidentialStatusForPortal(ref Employee objEmployeeStandard)
        {

            // Always strict in the online method, will pass ref values back up to the function caller
            if ((objEmployeeStandard == null))
            {
                throw new ArgumentNullException("Employee object is null.");
            }

            if ((objEmployeeStandard.strForeignCountry.Length == 0))
            {
                // No branch sets the flag to false; a non-empty foreign country relies on the
                // value already on the object.
                objEmployeeStandard.blnIsUkResident = true;
            }
        }

        /// <summary>
        /// The method to get the portal employees ready to update records.
        /// </summary>
        /// <returns>True if employees were found and added to the list.</returns>
        private bool GetComplexEmployeesPendingUpload(bool vblnDetailedOutputLog, PortalRowStatus enmPortalRowStatus, ref List<EmployeeComplete> rlsEmployeeComplex, ref List<clsBLLMessage> rlsMessages)
        {
            // Same flow as the per-company version but without a company filter, so one call can
            // return employees of many companies in a single list.
            bool blnReturn = true;
            List<clsBLLMessage> lsMessages = new List<clsBLLMessage>();

            clsPortalEmployee objPortalEmployee = new clsPortalEmployee();
            clsPortalEmployeePensionFund objPortalEmpPensionFund = new clsPortalEmployeePensionFund();

            //Datasets
            dstxPortalEmployee.vwPortalEmployeeDataTable dtPortalEmployee = new dstxPortalEmployee.vwPortalEmployeeDataTable();
            dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable dtPortalEmployeePensionFund = new dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable();

            //Classes
            EmployeeComplete objEmployeeComplex = new EmployeeComplete();
            List<PayComplete> lsPayComplex = new List<PayComplete>();
            Employee objEmployeeStandard = new Employee();
            EmployeePensionFund objEmployeePensionFundStandard = new EmployeePensionFund();
            List<Employee> lsEmployeeStandard = new List<Employee>();
            List<EmployeePensionFund> lsEmployeePensionFundStandard = new List<EmployeePensionFund>();
            try
            {
                // Reads pending employees for all companies with the given status. Like the
                // per-company method, it calls SetEmployeesUKResidentialStatusForPortal for each
                // employee before adding it.
                if (objPortalEmployee.GetPortalEmployeeRowsPendingUpload(enmPortalRowStatus, ref dtPortalEmployee))
                {
                    // Each iteration builds a fresh EmployeeComplete; the only state carried
                    // between employees is the shared pension-fund table, which is cleared after
                    // each use.
                    foreach (dstxPortalEmployee.vwPortalEmployeeRow drPortalEmployee in dtPortalEmployee.Rows)
                    {
                        //Initialise objects
                        objEmployeeComplex = new EmployeeComplete();

                        // Employee
                        objEmployeeStandard = (Employee)BRASAVEL.clsConversion.PopulateObjectFromDataRow(drPortalEmployee, new Employee().GetType(), true);

                        // Employee pension fund
                        if (objPortalEmpPensionFund.GetPortalEmployeePensionFundRowsPendingUploadByEmployee(enmPortalRowStatus, drPortalEmployee.lngPKEmployee, ref dtPortalEmployeePensionFund))
                        {
                            // Reassigned per employee for the same reason as in the per-company
                            // loop, so funds never leak between employees.
                            lsEmployeePensionFundStandard = new List<EmployeePensionFund>();
                            lsEmployeePensionFundStandard = (List<EmployeePensionFund>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalEmployeePensionFund.CopyToDataTable<dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundRow>(), new EmployeePensionFund().GetType(), true);
                            objEmployeeComplex.EmployeePensionFunds = lsEmployeePensionFundStandard;
                            // Empties the shared table before the next employee's pension-fund
                            // lookup.
                            dtPortalEmployeePensionFund.Clear();
                        }

                        // Applied after the pension funds are attached and before the Employee is
                        // set, matching the per-company routine.
                        SetEmployeesUKResidentialStatusForPortal(ref objEmployeeStandard);
                        objEmployeeComplex.Employee = objEmployeeStandard;

                        // Accumulates into the caller's list; nothing here removes duplicates if
                        // the caller also ran the per-company method.
                        rlsEmployeeComplex.Add(objEmployeeComplex);
                    }
                }
                else
                {
                    // False only when no employee of any company has the given status.
                    blnReturn = false;
                }
            }
            catch (Exception exPortalEmployeeByPortalID)
            {
                // Rethrowing leaves any employees added before the failure in the caller's list.
                throw exPortalEmployeeByPortalID;
            }

            // True whenever the lookup matched, even if no employee had pending pension funds.
            return blnReturn;
        }
        #endregion
        #endregion

        #endregion
    }
}
