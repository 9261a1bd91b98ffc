/*
 * Part of the employee business class: it loads employee data, derives dates, categories and
 * export values from it, and saves changes back through clsDALEmployee. Pay-period lookups turn
 * the employee's pay frequency key into a description string, and that string drives the
 * period-date calculation. The 3-year re-enrolment status and the password generation both write a
 * field on the employee row and then save that row. The P60 email list is loaded once per company
 * and then narrowed in memory. The export helpers map pay-frequency codes to descriptions, scale
 * pay into a salary, and write the CSV file. Most methods catch exceptions only to rethrow them to
 * the caller.
 */
#region References
using System;
using System.Data;
using System.Linq;
using System.Collections.Generic;

using Newtonsoft.Json;
using Microsoft.Office.Interop;
using OutLook = Microsoft.Office.Interop.Outlook;
using Newtonsoft.Json.Linq;

using GalneRen;
using GalneRen.Payroll;
using GalneRen.Generic;
using GalneRen.AutoEnrolment;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using GalneRen.AutoEnrolment.Enums;

using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using BRASAVEL.Functions;

#endregion

namespace BRASAVEL
{
    public partial class clsEmployee
    { ///--------------------------------------------------------------------------------
        /// <summary>
        /// Get employees with incorrect pension sync work around pension value
        /// </summary>
        /// <param name="vlngFKCompany">Company</param>
        /// <param name="rdtEmployee">datatable</param>
        /// <returns>True/False</returns>
        /// ----------------------------------------------------------------------------------
        public bool GetEmployeesWithPensionSyncWorkAroundPension(Int32 vlngFKCompany, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // All the work is done in the data layer. The caller's table is filled through the ref
            // argument, and the returned flag is whatever
            // SelectEmployeesWithPensionSyncWorkAroundPension reports.
            clsDALEmployee lobjDALEmployee = new clsDALEmployee();
            bool lblnReturn = false;
            try
            {
                lblnReturn = lobjDALEmployee.SelectEmployeesWithPensionSyncWorkAroundPension(vlngFKCompany, ref rdtEmployee);
            }
            catch (Exception lexError)
            {
                // Rethrown so the caller sees the data-layer failure; nothing is logged or
                // recovered here.
                throw lexError;
            }                        
            return lblnReturn;
        }

        /// <summary>
        /// To Get Last Period
        /// </summary>
        /// <param name="vlngPKEmployee"></param>
        /// <param name="rdtmStartDate"></param>
        /// <param name="rdtmEndDate"></param>
        /// <returns></returns>
        public bool GetStartAndEndPeriodOfLastPeriodByEmployee(Int32 vlngPKEmployee, ref DateTime rdtmStartDate, ref DateTime rdtmEndDate)
        {
            clsDALEmployee lobjclsDALEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable ldtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee lobjEmployee = new clsEmployee();
            Int32 lintLastWeek = 0;
            clsPay lobjclsPay = new clsPay();
            clsLUPayFrequency lobj = new clsLUPayFrequency();
            String lstrPayFrequency = "";
            // lblnReturn starts as true and is never changed, so the method reports true even when
            // no employee row or frequency description is found. In those cases the ref dates keep
            // whatever values the caller passed in.
            Boolean lblnReturn = true;
            try
            {
                // Only the first row of the table filled by GetEmployeeRow is read. The pay
                // frequency and company are taken from that row, not from parameters.
                if (lobjEmployee.GetEmployeeRow(vlngPKEmployee, ref ldtEmployee))
                {
                    // payroll week number
                    lintLastWeek = ldtEmployee[0].lngLastPayWM;
                    
                    // A last pay week/month of zero or less is treated as "not yet paid". For
                    // example, lngLastPayWM = 6 with a frequency description from the lookup gives
                    // the dates of period 6 for the employee's company, while 0 falls through to
                    // the tax-year start.
                    if (lintLastWeek > 0)
                    {
                        // get the frequency using the employee 
                        if (lobj.GetDescriptionFromPK(ref lstrPayFrequency, ldtEmployee[0].lngFKLUPayFrequency))
                        {
                            // get the pay period 
                            lobjclsPay.GetStartAndEndOfPayPeriod(ldtEmployee[0].lngFKCompany, lintLastWeek, lstrPayFrequency, ref rdtmStartDate, ref rdtmEndDate);
                        }
                    }
                    else 
                    {
                        // Start and end are both set to the tax-year start, so an unpaid employee
                        // gets a zero-length range on that date rather than a real period.
                        rdtmStartDate = clsConstTaxYear.clsDates.dtmTaxYearStart;
                        rdtmEndDate = clsConstTaxYear.clsDates.dtmTaxYearStart;                       
                    }
                }
            }
            catch (Exception lexError)
            {
                throw lexError;
            }
            return lblnReturn;
        }

        /// <summary>
        /// To Get Last Period By Pay Week Number and Employee
        /// </summary>
        /// <param name="lngFKCompany"></param>
        /// <param name="vlngPKEmployee"></param>
        /// <param name="vintPayWM"></param>
        /// <param name="rdtmStartDate"></param>
        /// <param name="rdtmEndDate"></param>
        /// <returns></returns>
        public bool GetStartAndEndPeriodByPeriodAndEmployee(Int32 lngFKCompany, Int32 vlngPKEmployee, Int32 vintPayWM, ref DateTime rdtmStartDate, ref DateTime rdtmEndDate)
        {
            clsDALEmployee lobjclsDALEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable ldtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee lobjEmployee = new clsEmployee();
            clsPay lobjclsPay = new clsPay();
            clsLUPayFrequency lobj = new clsLUPayFrequency();
            String lstrPayFrequency = "";
            Boolean lblnReturn = true;

            try
            {
                // The frequency description is fetched first because the next two calls both need
                // it. If the employee row is missing, the description stays empty. vintPayWM is
                // passed by ref to GetFirstPayPeriodByPayFrequencyWhenPayWMIsZero, so a zero
                // period can be replaced before the dates are worked out. Unlike the last-period
                // method, the company here comes from lngFKCompany and not from the employee row.
                GetEmployeePayFrequencyDescription(vlngPKEmployee, ref lstrPayFrequency);

                // get the first pay period when payWM is 0
                clsPayPeriod.GetFirstPayPeriodByPayFrequencyWhenPayWMIsZero(ref vintPayWM, lstrPayFrequency);

                // get the pay period 
                lobjclsPay.GetStartAndEndOfPayPeriod(lngFKCompany, vintPayWM, lstrPayFrequency, ref rdtmStartDate, ref rdtmEndDate);

            }
            catch (Exception lexError)
            {
                throw lexError;
            }
            // Always returns true; failures surface only as exceptions from the calls above.
            return lblnReturn;
        }

        /// <summary>
        /// To Get Frequency Description By Employee
        /// </summary>
        /// <param name="vlngPKEmployee"></param>
        /// <param name="strPayFrequency"></param>
        public void GetEmployeePayFrequencyDescription(Int32 vlngPKEmployee, ref String strPayFrequency)
        {
            // Shared by the period lookup above. strPayFrequency is written only when the employee
            // row and the lookup succeed, so on a missing employee it keeps the caller's value.
            dstEmployee.tblEmployeeDataTable ldtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee lobjEmployee = new clsEmployee();
            clsLUPayFrequency lobj = new clsLUPayFrequency();
            try
            {
                // GetEmployeeRow fills the local table, and only row 0's lngFKLUPayFrequency key
                // is used for the lookup.
                if (lobjEmployee.GetEmployeeRow(vlngPKEmployee, ref ldtEmployee))
                {
                    // get the PayFrequency from the LuPayFrequency table
                    lobj.GetDescriptionFromPK(ref strPayFrequency, ldtEmployee[0].lngFKLUPayFrequency);
                }
            }
            catch (Exception lexError)
            {
                throw lexError;
            }
        }



        /// <summary>
        /// Function that returns the count of employees
        /// belonging to a particular pay frequency, eg. monthly
        /// </summary>
        /// <param name="vintFKLUPayFrequency"></param>
        /// <param name="vintFKCompany"></param>
        /// <param name="rintCountEmployees"></param>
        /// <returns></returns>
        public bool GetCountOfEmployeesByPayFrequencyAndCompany(Int32 vintFKLUPayFrequency, Int32 vintFKCompany, ref Int32 rintCountEmployees)
        {
            clsDALEmployee lobjclsDALEmployee = new clsDALEmployee();
            Boolean lblnReturn = false;
            try
            {
                // The data-layer method takes company first and frequency second, the reverse of
                // this method's parameter order, so the arguments are swapped here on purpose. The
                // count is returned through rintCountEmployees.
                lblnReturn = lobjclsDALEmployee.SelectCountOfEmployeesByPayFrequencyAndCompany(vintFKCompany, vintFKLUPayFrequency, ref rintCountEmployees);
            }
            catch (Exception lexError)
            {
                throw lexError;
            }
            return lblnReturn;
        }

        // Enum based values for 3 year Reenrolment status are called from BLL
        // So, put the logic in the BLL.
        /// <summary>
        /// Sets the 3 year re-enrolment status of the employee
        /// and saves the employee row
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <param name="vblnDBTransitionalPeriod"></param>
        /// <returns></returns>
        public Boolean Set3YearReenromentStatusForEmployee(dstEmployee.tblEmployeeRow vdrEmployee, Boolean vblnDBTransitionalPeriod)
        {
            Boolean lblnReturn = true;
            clsDALEmployee lobjclsDALEmployee = new clsDALEmployee();
            try
            {
                #region Evaluate

                // for AutEnrlJMThreEarning
                if (vdrEmployee.lngAECategory ==  (int)AutoEnrolmentCategory.EligibleJobholder)
                {
                    // The checks run top to bottom and the first match wins. An eligible jobholder
                    // always gets ExclDoNotAutoEnrol, even during a transitional period.
                    vdrEmployee.lngenm3YearReenromentStatus = (int)enm3YearReenromentStatus.ExclDoNotAutoEnrol;
                }
                else if (vdrEmployee.lngAECategory == (int)AutoEnrolmentCategory.Worker)
                {
                    // Workers are marked NotInAE before the transitional flag is looked at, so the
                    // flag never changes their status.
                    vdrEmployee.lngenm3YearReenromentStatus =  (int)enm3YearReenromentStatus.NotInAE ;
                }
                else if (vblnDBTransitionalPeriod == true) // if transitional period then set to no action needed
                {
                    // Only categories other than EligibleJobholder and Worker reach this branch,
                    // so the transitional period overrides the qualifying-scheme checks below.
                    vdrEmployee.lngenm3YearReenromentStatus = (int)enm3YearReenromentStatus.NoAction;
                }
                else if (vdrEmployee.blnEmpInQualifyingSchemePriorToStaging == true)
                {
                    // For employees who were in a qualifying scheme before staging, the active
                    // pension flag decides the status. For example, a non-eligible jobholder
                    // outside a transitional period, with blnEmpInQualifyingSchemePriorToStaging
                    // true and blnActiveAEPension false, ends as OptedOut.
                    if (vdrEmployee.blnActiveAEPension == true)
                    {
                        // Still active in the pension, so the employee is recorded as InPension.
                        vdrEmployee.lngenm3YearReenromentStatus = (int)enm3YearReenromentStatus.InPension;
                    }
                    else
                    {
                        // In a scheme before staging but no longer active, so the employee is
                        // recorded as OptedOut.
                        vdrEmployee.lngenm3YearReenromentStatus = (int)enm3YearReenromentStatus.OptedOut;
                    }
                }
                else // all other scenarios are not in AE
                {
                    // Reached by any category not matched above when there is no transitional
                    // period and no prior qualifying scheme.
                    vdrEmployee.lngenm3YearReenromentStatus = (int)enm3YearReenromentStatus.NotInAE;
                }
                #endregion

                // The status is written onto the caller's row object before saving. The caller's
                // row therefore holds the new status even if UpdateRow fails, and the method's
                // result is UpdateRow's result.
                lblnReturn = lobjclsDALEmployee.UpdateRow(vdrEmployee);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                lblnReturn = false;
                // SQL errors are rethrown separately from other exceptions, but both reach the
                // caller unchanged in type.
                throw ex;
            }
            catch (Exception lexError) // All other exceptions
            {
                lblnReturn = false;
                throw lexError;
            }

            return lblnReturn;
        }

        /// <summary>
        /// Get the AE category for an AE history activity,
        /// falling back to the current AE category
        /// </summary>
        /// <param name="lngenmActivity"></param>
        /// <param name="lngenmCurrentAECategory"></param>
        /// <returns></returns>
        public static AutoEnrolmentCategory GetAECategoryFromAEHistoryEnum(Activities lngenmActivity, AutoEnrolmentCategory lngenmCurrentAECategory)
        {
            // Zero stands for "no mapping found" until the switch assigns a category.
            AutoEnrolmentCategory lenmReturn = 0;
            try
            {
                // Only three history activities imply a category. SystemProcessingOptedOut gives
                // EntitledWorker, PostponementPeriodCompleted gives NonEligibleJobholder, and
                // OptInRefused gives Worker.
                switch (lngenmActivity)
                {
                    case Activities.SystemProcessingOptedOut:
                        lenmReturn = AutoEnrolmentCategory.EntitledWorker;
                        break;
                    case Activities.PostponementPeriodCompleted:
                        lenmReturn = AutoEnrolmentCategory.NonEligibleJobholder;
                        break;
                    case Activities.OptInRefused:
                        lenmReturn = AutoEnrolmentCategory.Worker;
                        break;
                } // switch (current)
                // Any other activity keeps the employee's current category. If the current
                // category passed in is also zero, zero is returned.
                if (lenmReturn == 0)
                {
                    lenmReturn = lngenmCurrentAECategory;
                }
            }
            catch (Exception lexError)
            {
                throw lexError;
            }
            return lenmReturn;
        }

        /// <summary>
        /// CLassic password generation with random values from list
        /// </summary>
        /// <param name="intPKEmployee">Employee</param>
        /// <param name="intPKCompany">company</param>
        /// <param name="vblnEmail">passing preference that whether to email or not </param>
        /// <param name="rlsBLLMessage">List</param>
        /// <returns>true/false</returns>
        public bool GenerateStoreAndEmailPasswordForEmployee(Int32 intPKEmployee, Int32 intPKCompany, Boolean vblnEmail, ref
            List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean lblnReturn = true;
            String lstrPasswordToken = "";
            clsEmployee lobjclsEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable ldtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow ldrEmployee;
            Int32 lintChanges = 0;

            try
            {

                // The 8-character token is generated before the employee is looked up, so a token
                // is created even when the employee turns out not to exist.
                lstrPasswordToken = GalneRen.Generic.clsEncryption.GenerateSimplePasword(8);
                if(lobjclsEmployee.GetEmployeeRow(intPKEmployee, ref ldtEmployee))
                {
                    // Only the first row returned for the key is updated.
                    ldrEmployee = (dstEmployee.tblEmployeeRow)ldtEmployee.Rows[0];
                    // The plain token is stored in strEmailPassword on the row, and the same
                    // string is later emailed. The saved value and the mailed value are therefore
                    // identical.
                    ldrEmployee.strEmailPassword = lstrPasswordToken;

                    // SaveRow may add its own messages to rlsBLLMessage. No email is attempted
                    // unless the save succeeds, so a password is never sent that was not stored.
                    if (lobjclsEmployee.SaveRow(ldrEmployee, ref lintChanges, ref rlsBLLMessage))
                    {
                        // With vblnEmail false, the password is only stored, and the method
                        // returns true after a successful save.
                        if (vblnEmail) // if email type is on then call the funtion
                        {
                            // The method's result becomes the email result, so a failed send
                            // reports false even though the new password is already saved.
                            lblnReturn = clsEmail.SendReportPassword(intPKCompany, ldrEmployee.strEmailAddress, lstrPasswordToken, ref rlsBLLMessage);
                         }
                    }
                    else
                    {
                        // Save failed, so false is returned without an email; any reason is left
                        // to SaveRow's messages.
                        lblnReturn =  false;
                    }
                }
                else
                {
                    lblnReturn = false;
                    // A missing employee is reported as a Critical message as well as by returning
                    // false.
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to locate employee", clsEnum.enmMessageType.Critical));
                }
            }
            catch(Exception lexError)
            {
                throw lexError;
            }
            return lblnReturn;
        }


        #region Email P60 section
        /// <summary>
        /// Get employees belonging to a particular company along with
        /// their email address. We can use a filtering mechanic so that
        /// we can derive a different subset of the original set of data returned.
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="vlngFKDivision"></param>
        /// <param name="vlngFKLocation"></param>
        /// <param name="vlngFKDepartment"></param>
        /// <param name="vlngFKEmployee"></param>
        /// <param name="vblnAlreadySent"></param>
        /// <param name="rdtEmployeesForEmailP60ByCompany"></param>
        /// <returns>True</returns>
        public Boolean GetEmployeesForEmailP60ByCompany(Int32 vlngFKCompany,
                                                        Int32 vlngFKDivision,
                                                        Int32 vlngFKDepartment,
                                                        Int32 vlngFKLocation,
                                                        Int32 vlngFKEmployee,
                                                        Boolean vblnAlreadySent,
                                                        ref dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable rdtEmployeesForEmailP60ByCompany)
        {
            // The returned flag comes only from the data-layer load; the in-memory filtering below
            // never changes it.
            clsDALEmployee lobjclsDALEmployee = new clsDALEmployee();
            Boolean lblnReturn = false;
            DataTable ldtTemp = new DataTable();
            dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable ldtEmployeesForEmailP60ByCompany = new dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable();
            try
            {
                // The whole company set is loaded once, already restricted by vblnAlreadySent. The
                // division, department, location and employee filters are then applied to this
                // local table.
                lblnReturn = lobjclsDALEmployee.SelectEmployeesForEmailP60ByCompany(vlngFKCompany,
                                                                                    vblnAlreadySent,
                                                                                    ref ldtEmployeesForEmailP60ByCompany);

                // Now that we have a set of data belonging to a company together with
                // email addresses, filter that set of data as appropriate

                // If we want only people of a particular division
                if (vlngFKDivision > 0)
                {
                    // Each filter with a key above zero merges its matching rows into the caller's
                    // table, so filters combine as a union, not an intersection. Division 3 plus
                    // location 5 returns employees in either one. The Count() check is needed
                    // because CopyToDataTable throws on an empty sequence.
                    if (ldtEmployeesForEmailP60ByCompany.Where(a => a.FKDivision == vlngFKDivision).Count() > 0)
                    {
                        ldtTemp = (from e in ldtEmployeesForEmailP60ByCompany
                                   where e.FKDivision == vlngFKDivision
                                   select e).CopyToDataTable();
                        // If the caller's table has a primary key, Merge matches rows by it, so a
                        // row picked by several filters is kept once. Without a key, each matching
                        // filter adds another copy.
                        rdtEmployeesForEmailP60ByCompany.Merge(ldtTemp);
                    }
                }

                // If we want only people of a particular department
                if (vlngFKDepartment > 0)
                {
                    // Same pattern for the department filter.
                    if (ldtEmployeesForEmailP60ByCompany.Where(a => a.FKDepartment == vlngFKDepartment).Count() > 0)
                    {
                        ldtTemp = (from e in ldtEmployeesForEmailP60ByCompany
                                   where e.FKDepartment == vlngFKDepartment
                                   select e).CopyToDataTable();
                        rdtEmployeesForEmailP60ByCompany.Merge(ldtTemp);
                    }
                }

                // If we want only people at a particular location
                if (vlngFKLocation > 0)
                {
                    // Same pattern for the location filter.
                    if (ldtEmployeesForEmailP60ByCompany.Where(a => a.FKLocation == vlngFKLocation).Count() > 0)
                    {
                        ldtTemp = (from e in ldtEmployeesForEmailP60ByCompany
                                   where e.FKLocation == vlngFKLocation
                                   select e).CopyToDataTable();
                        rdtEmployeesForEmailP60ByCompany.Merge(ldtTemp);
                    }
                }

                // If we want only a particular individual
                if (vlngFKEmployee > 0)
                {
                    // Same pattern for a single employee, matched on PKEmployee.
                    if (ldtEmployeesForEmailP60ByCompany.Where(a => a.PKEmployee == vlngFKEmployee).Count() > 0)
                    {
                        ldtTemp = (from e in ldtEmployeesForEmailP60ByCompany
                                   where e.PKEmployee == vlngFKEmployee
                                   select e).CopyToDataTable();
                        rdtEmployeesForEmailP60ByCompany.Merge(ldtTemp);
                    }
                }

                // If none of the filtering criteria apply at all, then basically
                // just return the entire set that was initially returned
                if (!(rdtEmployeesForEmailP60ByCompany.Rows.Count > 0) &&
                    vlngFKDivision <= 0 && vlngFKDepartment <= 0 && vlngFKLocation <= 0 && vlngFKEmployee <= 0)
                {
                    // Only when no filter key is above zero and the caller's table is still empty
                    // is the caller's reference swapped for the full local table. If filters were
                    // given but none matched, the caller gets back an empty table, not the full
                    // set.
                    rdtEmployeesForEmailP60ByCompany = ldtEmployeesForEmailP60ByCompany;
                }

            }
            catch (Exception lexError)
            {
                throw lexError;
            }

            // True only if the initial company load succeeded, whatever the filters produced.
            return lblnReturn;
        }
        #endregion

        /// <summary>
        /// Converts the taxable pay to a salary value for the export,
        /// depending on the pay frequency text.
        /// </summary>
        /// <param name="dblTaxablePay"></param>
        /// <param name="dblPeriodsCovered"></param>
        /// <param name="strPayFrequency"></param>
        /// <returns></returns>
        public double GetSalaryFromPayFrequencyForExport(float dblTaxablePay, float dblPeriodsCovered, string strPayFrequency)
        {
            // Any frequency text not listed below, matched case-sensitively, leaves the result at
            // 0.
            float lfltReturnValue = 0.0f;
            try
            {
                // The case strings are the descriptions that ConvertPayFreqToEmployee writes into
                // strPayFrequency.
                switch (strPayFrequency)
                {
                    case ("Weekly"):
                    case ("2-weekly"):
                    case ("4-weekly"):
                        // Weekly-based frequencies divide by the number of periods covered instead
                        // of annualising. For example, 600 over 2 periods gives 300. With
                        // dblPeriodsCovered of 0, float division gives infinity or NaN rather than
                        // throwing.
                        lfltReturnValue = dblTaxablePay / dblPeriodsCovered;
                        break;
                    case ("Monthly"):
                        // Monthly pay is annualised, so 1500 becomes 18000.
                        lfltReturnValue = dblTaxablePay * 12.0f;
                        break;
                    case ("Quarterly"):
                        // Quarterly pay is multiplied by 4 periods per year.
                        lfltReturnValue = dblTaxablePay * 4.0f;
                        break;
                    case ("Half-Yearly"):
                        // Half-yearly pay is multiplied by 2 periods per year.
                        lfltReturnValue = dblTaxablePay * 2.0f;
                        break;
                    case ("Annual"):
                        // Annual pay is already a yearly figure and is used as is.
                        lfltReturnValue = dblTaxablePay;
                        break;
                }
            }
            catch (Exception lexError)
            {
                throw lexError;
            }
            // The calculation is done in float and only widened to double on return, so the result
            // carries float precision.
            return (double)lfltReturnValue;
        }

        /// <summary>
        /// TP108 - Employee Export
        /// 
        /// This function converts the single value strPayFrequency, eg. ("W1" or "M6") of
        /// strPayFreq, to related values in the Employee export object, eg. "Weekly",
        /// "Half-Yearly", etc.
        /// </summary>
        /// <param name="robjEmployee"></param>
        /// <param name="strPayFreq"></param>
        /// <returns></returns>
        public bool ConvertPayFreqToEmployee(ref clsEmployeeExport.clsEmployeeExportFields robjEmployee, string strPayFreq)
        {
            // Always returns true; an unknown code still produces a value through the default
            // branch.
            Boolean blnReturn = true;
            try
            {
                // Set the PayFrequency field in the Employee export CSV file
                switch (strPayFreq)
                {
                    // Each code is mapped to the exact description text that
                    // GetSalaryFromPayFrequencyForExport switches on, so the two methods have to
                    // stay in step.
                    case "W1":
                        robjEmployee.strPayFrequency = "Weekly";
                        break;
                    case "W2":
                        robjEmployee.strPayFrequency = "2-weekly";
                        break;
                    case "W4":
                        robjEmployee.strPayFrequency = "4-weekly";
                        break;
                    case "M1":
                        robjEmployee.strPayFrequency = "Monthly";
                        break;
                    case "M3":
                        robjEmployee.strPayFrequency = "Quarterly";
                        break;
                    case "M6":
                        robjEmployee.strPayFrequency = "Half-Yearly";
                        break;
                    case "MA":
                        robjEmployee.strPayFrequency = "Annual";
                        break;
                    // IO and IR both export as Monthly and set strIrregularPayment to "YES". No
                    // other branch writes strIrregularPayment, so for other codes it keeps
                    // whatever value the object already had.
                    case "IO":
                        robjEmployee.strPayFrequency = "Monthly";
                        robjEmployee.strIrregularPayment = "YES";
                        break;
                    case "IR":
                        robjEmployee.strPayFrequency = "Monthly";
                        robjEmployee.strIrregularPayment = "YES";
                        break;
                    default:
                        // Unrecognised codes, including a null string, fall back to Monthly.
                        robjEmployee.strPayFrequency = "Monthly";
                        break;
                }
            }
            catch (Exception lexError)
            {
                throw lexError;
            }
            return blnReturn;
        }

        /// <summary>
        /// TP108 - Employee Export
        /// 
        /// This function creates the CSV file based on the passed in rltsEmployeeData object.
        /// </summary>
        /// Methods calls: BuildCSVFileFromList()
        /// <param name="rlstEmployee"></param>
        /// <param name="vstrCompanyName"></param>
        /// <param name="rlsMessage"></param>
        /// <returns>Boolean</returns>
        public bool CreateEmployeeCSV(List<clsEmployeeExport.clsEmployeeExportFields> rlstEmployee, string vstrCompanyName, ref List<clsMessage> rlsMessage)
        {
            // False is returned without building a file when the list is empty.
            Boolean lblnReturn = false;
            // The local variable shares its name with the export class, so the
            // BuildCSVFileFromList call below is made through this instance.
            clsEmployeeExport clsEmployeeExport = new clsEmployeeExport();

            try
            {
                #region Try
                // For a non-empty list, the header text, the rows, the company name and the
                // message list are passed to BuildCSVFileFromList, and its result is returned.
                if (rlstEmployee.Count > 0)
                {
                    // Create Employee CSV file 
                    lblnReturn = clsEmployeeExport.BuildCSVFileFromList<clsEmployeeExport.clsEmployeeExportFields>(
                        "StaffNo,Title,Surname,Forenames,Salutation,Gender,EmailAddress,Address1,Address2," +
                        "Address3,Address4,Postcode,PhoneNumber,MaritalStatus,DOB,JoinDate,LeaveDate,Director,DirectorDate," +
                        "CurTaxCode,CumulativeTaxBasis,CalculationType,NINumber,NICode,PayRate,Salaried,Salary,PayDate," +
                        "StdHours,CurTaxPeriodWM,HolidayHours,HolsAllowance,HolsTaken,P45GP,P45Tax,PayrollID,BankName," +
                        "BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,DepartmentName,DivisionName," +
                        "LocationName,PayrollStatus,PaymentMethod,PayFrequency,PaymentType,User Defined Flag 1,User Defined Flag 2,User Defined Flag 3,"+
                        "User Defined Flag 4,User Defined Flag 5,NewTaxCode,NewTaxCodeTaxBasis,NewTaxCodeEffectiveDate,SLoanStopDate,EmailPassword,"+
                        "ClientNumber,SLoan,Subcontractor,BusinessType,SubConUTR,VerificationNo,TradingName,CoRegNo,PartnershipUTR,"+
                        "PartnershipName,P46Option,strPassportNo, strForeignCountry ,blnIrregularPayment,"+
                        "strNormalHoursWorked,Holiday Credits,Holiday as % of GP,TaxDistrict, DateLeft, TaxCode, PrevEmpCumulativeTaxBasis, PrevEmpSloan,"+
                        " TaxRef,Weekly,NoPayUntilApril,LastPayPeriod,AEGroup," +
                        "PaymentSource,OptInEnrolment,JobholderOptOut,ContractualEnrolment,OptoutRef,WorkerPostponeDate,EJPostponementDate,ExludedFromAE," +
                        "AECategory,ActiveAEPension,AlreadyInQualifyingScheme,DateEmpLastOptedOut,StudentLoanPlanType," +
                        "NoPostponement,EnrolmentDateBF,PostponementDateBF,LastOptOutDateBF,PensionEndDateBF,ApplyDirectorNIRules,TaxableBenefitsYTD,PayrollIDUnknown",
                        rlstEmployee, vstrCompanyName, ref rlsMessage);
                }

                #endregion

            }// END of Try
            catch (Exception lexError)
            {
                throw lexError;
            }// END of Catch
            return lblnReturn;
        }

        /// <summary>
        /// Get the MW_Employees.pkEmployee for a given WPK
        /// </summary>
        /// <param name="lngWPKEmployee"></param>
        /// <returns></returns>
        public static int GetEmployeePKFromWPK(int lngWPKEmployee)
        {
            // Zero is returned when no employee matches the given key.
            int lintReturn = 0;
            dstEmployee.tblEmployeeDataTable ldtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee lobjclsEmployee = new clsEmployee();
            try
            {
                // If several rows match the key, only the first one's lngPKEmployee is used.
                if (lobjclsEmployee.GetRowsByWPKEmployee(lngWPKEmployee, ref ldtEmployee))
                {
                    lintReturn = ldtEmployee[0].lngPKEmployee;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // SQL and other exceptions are both rethrown to the caller.
                throw ex;
            }
            catch (Exception lexError)
            {
                throw lexError;
            }
            return lintReturn;
        }
        /// <summary>
        /// Get the AE category from the earnings and the date of birth
        /// </summary>
        /// <param name="vdblEarnings"></param>
        /// <param name="venmPayFrequency"></param>
        /// <param name="vdtmDOB"></param>
        /// <returns></returns>
        public static AutoEnrolmentCategory GetAECategoryFromEarningsAndDOB(double vdblEarnings, string venmPayFrequency,
            DateTime vdtmDOB)
        {
            // Zero is returned only if no branch below matches, for example when vdblEarnings is
            // NaN and every comparison is false.
            AutoEnrolmentCategory lenmReturn = 0;
            clsDate lobjDate = new clsDate();

            double ldblWMLThreshhold = 0.0;
            double ldblPensionEarningTH = 0.0;
            double ldblPensionEarningUnderTwentyOne = 0.0;
            // The three thresholds for the pay frequency are filled by ref in the order under-21
            // value, upper pension threshold, lower threshold. Only the upper and lower thresholds
            // feed the decisions below.
            ReturnAEPensionEarningThresholds(venmPayFrequency, ref ldblPensionEarningUnderTwentyOne,
                    ref ldblPensionEarningTH, ref ldblWMLThreshhold);

            // A date of birth on or before the column default counts as missing, and this check
            // comes before any earnings test.
            if (vdtmDOB <= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
            {
                lenmReturn = AutoEnrolmentCategory.DOBMissing;
            }
            else if (lobjDate.Age(vdtmDOB, DateTime.Now, 0) < 16 | lobjDate.Age(vdtmDOB, DateTime.Now, 0) >= 75)
            {
                // Age is measured against DateTime.Now, so the same inputs can give a different
                // category on another day. Under 16 or 75 and over is always Worker, whatever the
                // earnings.
                lenmReturn = AutoEnrolmentCategory.Worker; 
            }
            else if (vdblEarnings < ldblWMLThreshhold)
            {
                // Earnings below the lower threshold mean EntitledWorker.
                lenmReturn = AutoEnrolmentCategory.EntitledWorker;
            }
            else if (vdblEarnings >= ldblWMLThreshhold & vdblEarnings <= ldblPensionEarningTH)
            {
                // Both ends of the band are inclusive. With thresholds of 100 and 200, earnings of
                // 100 and of 200 both give NonEligibleJobholder.
                lenmReturn = AutoEnrolmentCategory.NonEligibleJobholder;
            }
            else if (vdblEarnings > ldblPensionEarningTH)
            {
                // Above the upper threshold, age decides the result. Ages 16 to 21 give
                // NonEligibleJobholder and 22 to 74 give EligibleJobholder, so every age left
                // after the earlier check is covered. With the thresholds above, earnings of 201
                // at age 30 give EligibleJobholder.
                if (lobjDate.Age(vdtmDOB, DateTime.Now, 0) >= 16 & lobjDate.Age(vdtmDOB, DateTime.Now, 0) <= 21)
                {
                    lenmReturn = AutoEnrolmentCategory.NonEligibleJobholder;
                }
                else if (lobjDate.Age(vdtmDOB, DateTime.Now, 0) >= 22 & lobjDate.Age(vdtmDOB, DateTime.Now, 0) < 75)
                {
                    lenmReturn = AutoEnrolmentCategory.EligibleJobholder;
                }
            }
            // The category is returned without saving it; the caller decides what to do with it.
            return lenmReturn;
        }
    }
}
