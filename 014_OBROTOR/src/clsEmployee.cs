/*
 * Holds the business rules for employee records. Most methods build a data-access object for the
 * call, forward the request, and hand results back through ref typed-dataset tables while
 * returning a Boolean success flag; every catch rethrows. Writes are validated first, and SaveRow
 * picks update or insert from the row's key. Auto-enrolment postponement dates come from a chain:
 * GetPostponementType classifies the employee from history and stored dates,
 * GetPostponementStartDate turns that type into a start date, and the two GetDerived…EndDate
 * methods find a pay or tax period end and add the company's postponement length, using private
 * helpers that step dates by whole periods. The class has no fields, so calls share no state;
 * smaller helpers annualise salary, apply date-of-birth bands for retirement, and test payroll
 * status, pay frequency and overseas flags by comparing lookup text.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Extended;
using DraleRix.Payroll;
using DraleRix.Pensions;
using DraleRix.AutoEnrolment;
using DraleRix.Generic.Constants;
using DraleRix.Generic;
using OBROTOR.Functions;
using AutoEnrolmentPostponementType = DraleRix.Pensions.Enums.AutoEnrolmentPostponementType;
using Activities = DraleRix.AutoEnrolment.Enums.Activities;
using PayFrequency = DraleRix.Payroll.Enums.PayFrequency;

namespace OBROTOR
{
    /// <summary>
    /// Holds no instance state. Several methods still create a second clsEmployee to call
    /// GetEmployeeRow or GetRowsByWPKEmployee, which gives the same result as calling them on this
    /// instance.
    /// </summary>
    public class clsEmployee
    {
        

        #region ForeignKeys

        /// <summary>
        /// Sets Employee FK to default values
        /// </summary>
        /// <param name="rdrEmployee">dstEmployee.tblEmployee row</param>
        public bool SetEmployeeForeignKeys(ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            // Collects messages from the bank-account save and the division, department and
            // location inserts. The list stays local, so callers of this method see only the
            // Boolean.
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            // Reassigned by each lookup in turn, so earlier lookup results are overwritten. The
            // value returned is the company-row lookup's result, which is the last assignment in
            // the try block.
            Boolean blnReturn = true;

            //PK values
            Int32 lngPKLUBank = 0;
            // Keys start at zero and change only when a lookup or insert supplies one. A lookup
            // that finds nothing leaves zero in the matching employee column.
            Int32 lngPKCompany = 0;
            Int32 lngPKBankAccount = 0;
            Int32 lngPKDivision = 0;
            Int32 lngPKDepartment = 0;
            Int32 lngPKLocation = 0;
            Int32 lngPKLUTitle = 0;
            Int32 lngPKLUNICode = 0;
            Int32 lngPKLUPayrollStatus = 0;
            Int32 lngPKLUPaymentMethod = 0;
            Int32 lngPKLUVPDBName = 0;
            Int32 lngPKLUPayFrequency = 0;
            Int32 lngPKLUPensionSchemeType = 0;

            // Each lookup below gets its own helper and typed table. The GetPKFrom… helpers take
            // the table by ref and report, through their last argument, the key for the given
            // display text.
            clsCompany bllCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            clsLUBank bllLUBank = new clsLUBank();
            dstLUBank.tblLUBankDataTable dtLUBank = new dstLUBank.tblLUBankDataTable();

            clsBankAccount bllBankAccount = new clsBankAccount();
            dstBankAccount.tblBankAccountDataTable dtBankAccount = new dstBankAccount.tblBankAccountDataTable();
            dstBankAccount.tblBankAccountRow drBankAccount;

            clsDivision bllDivision = new clsDivision();
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();

            clsDepartment bllDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();

            clsLocation bllLocation = new clsLocation();
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();

            clsLUTitle bllLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable dtLUTitle = new dstLUTitle.tblLUTitleDataTable();

            clsLUNICode bllLUNICode = new clsLUNICode();
            dstLUNICode.tblLUNICodeDataTable dtLUNICode = new dstLUNICode.tblLUNICodeDataTable();

            clsLUPayrollStatus bllLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtLUPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();

            clsLUPaymentMethod bllLUPaymentMethod = new clsLUPaymentMethod();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable dtLUPaymentMethod = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();

            clsLUVPDBName bllLUVPDBName = new clsLUVPDBName();
            dstLUVPDBName.tblLUVPDBNameDataTable dtLUVPDBName = new dstLUVPDBName.tblLUVPDBNameDataTable();

            // Every lookup, insert and the final assignments share one try. The catches only
            // rethrow, so rows already stored by the earlier saves and inserts stay in place when
            // a later step fails.
            try
            {
                //Company
                lngPKCompany = rdrEmployee.lngFKCompany;


                //Bank Account - Start-------------------------------------------------------------
                blnReturn = bllLUBank.GetPKFromBankName(ref dtLUBank, "(None)", ref lngPKLUBank);

                // The employee row must already carry its company key on entry. That key is copied
                // aside, used for the per-company inserts and the pay-frequency read, and written
                // back unchanged. Here a fresh bank-account row is built against the bank key
                // found for the text "(None)", with an empty account name.
                drBankAccount = (dstBankAccount.tblBankAccountRow)dtBankAccount.NewRow();
                drBankAccount.lngFKLUBank = lngPKLUBank;
                drBankAccount.strBankAccountName = "";

                // SaveRow's own Boolean is not kept; lngPKBankAccount is the only output used. The
                // division, department and location calls that follow each insert a per-company
                // row and return its key in the same way.
                bllBankAccount.SaveRow(drBankAccount, ref lngPKBankAccount, ref lsBLLMessage);
                //Bank Account - End---------------------------------------------------------------


                //Division - Start-----------------------------------------------------------------
                blnReturn = bllDivision.InsertNoneRow(rdrEmployee.lngFKCompany, ref lngPKDivision, ref lsBLLMessage);
                //Division - End-------------------------------------------------------------------


                //Department - Start---------------------------------------------------------------
                blnReturn = bllDepartment.InsertNoneRow(rdrEmployee.lngFKCompany, ref lngPKDepartment, ref lsBLLMessage);
                //Department - End-----------------------------------------------------------------

                //Location - Start-----------------------------------------------------------------
                blnReturn = bllLocation.InsertNoneRow(rdrEmployee.lngFKCompany, ref lngPKLocation, ref lsBLLMessage);
                //Location - End-----------------------------------------------------------------

                //LUTitle - Start------------------------------------------------------------------
                blnReturn = bllLUTitle.GetPKFromTitleName(ref dtLUTitle, "Mr", ref lngPKLUTitle);
                //LUTitle - End--------------------------------------------------------------------

                //LUNICode - Start-----------------------------------------------------------------
                blnReturn = bllLUNICode.GetPKFromNICodeName(ref dtLUNICode, "A", ref lngPKLUNICode);
                //LUNICode - End-------------------------------------------------------------------

                //LUPayrollStatus - Start----------------------------------------------------------
                blnReturn = bllLUPayrollStatus.GetPKFromPayrollStatusName(ref dtLUPayrollStatus, "Active", ref lngPKLUPayrollStatus);


                //LUPayrollStatus - End------------------------------------------------------------


                //LUPaymentMethod
                blnReturn = bllLUPaymentMethod.GetPKFromPaymentMethodName(ref dtLUPaymentMethod, "Cash", ref lngPKLUPaymentMethod);
                blnReturn = bllLUPaymentMethod.GetPKFromPaymentMethodName(ref dtLUPaymentMethod, "Cash", ref lngPKLUPaymentMethod);


                //LUPayFrequency - Start-----------------------------------------------------------
                drCompany = default(dstCompany.tblCompanyRow);
                // Pay frequency is not looked up by text. It is copied from the company row, so
                // the employee takes the company's frequency, and the key stays zero if the
                // company read returns false.
                blnReturn = bllCompany.GetCompanyRow(lngPKCompany, ref dtCompany);
                if (blnReturn)
                {
                    // Only the first row is read. A true result is taken to mean the table holds
                    // at least one row; an empty table would make the indexer throw, and the catch
                    // rethrows it.
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                    // Copies the company's frequency key. The employee row receives the same value
                    // in the assignments below.
                    lngPKLUPayFrequency = drCompany.lngFKLUPayFrequency;
                }
                //LUPayFrequency - End-------------------------------------------------------------

                //LUVPDBName - Start---------------------------------------------------------------
                lngPKLUVPDBName = 1;
                //LUVPDBName - End-----------------------------------------------------------------


                //LUPensionSchemeType - Start------------------------------------------------------
                lngPKLUPensionSchemeType = default(Int32);
                //LUPensionSchemeType - End--------------------------------------------------------


                //Employee FKs Set To Defaults - - Start---------------------------------------------------------
                rdrEmployee.lngFKCompany = lngPKCompany;
                // Keys are written only after every lookup and insert has finished. An exception
                // before this point therefore leaves the caller's row untouched, even though the
                // bank-account and per-company rows may already be stored. The VPDB name key is
                // fixed at 1 rather than looked up.
                rdrEmployee.lngFKBankAccount = lngPKBankAccount;
                rdrEmployee.lngFKDivision = lngPKDivision;
                rdrEmployee.lngFKDepartment = lngPKDepartment;
                rdrEmployee.lngFKLocation = lngPKLocation;
                rdrEmployee.lngFKLUTitle = lngPKLUTitle;
                rdrEmployee.lngFKLUNICode = lngPKLUNICode;
                rdrEmployee.lngFKLUPayrollStatus = lngPKLUPayrollStatus;
                rdrEmployee.lngFKLUPaymentMethod = lngPKLUPaymentMethod;
                rdrEmployee.lngFKLUVPDBName = lngPKLUVPDBName;
                rdrEmployee.lngFKLUPayFrequency = lngPKLUPayFrequency;
                // The pension scheme type is reset to 0 through default(Int32), not looked up.
                rdrEmployee.lngFKLUPensionSchemeType = lngPKLUPensionSchemeType;
                //Employee FKs Set To Defaults - - End-----------------------------------------------------------
            }
            catch (SqlException SQLex)
            {
                blnReturn = false;
                // Callers receive the SqlException itself, not a false return.
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                // Any other failure, such as indexing an empty company table, is also rethrown.
                throw ex;
            }

            // True unless the company-row read reported false.
            return blnReturn;
        }

        #endregion

        /// <summary>
        /// Determines the auto enrolment postponement type for the employee
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <param name="renmAutoEnrolPostponementType"></param>
        /// <returns></returns>
        public bool GetPostponementType(dstEmployee.tblEmployeeRow vdrEmployee, ref AutoEnrolmentPostponementType renmAutoEnrolPostponementType)
        {
            // Never set to false, so the method always returns true. The classification arrives
            // only through the ref argument. That argument keeps the caller's value when the
            // latest history row is not an auto-enrol entry, or when the no-history path finds no
            // company row.
            Boolean blnReturn = true;

            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoenrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoenrolHistory;

            clsAutoEnrolHistory bllAutoEnrolHistory = new clsAutoEnrolHistory();

            // A detached new row is the target that the history lookup fills with the employee's
            // latest entry.
            drAutoenrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoenrolHistory.NewRow();

            // The company table is filled only on the branches that need the duty start.
            clsCompany bllCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            // When a history row exists, only an AutoEnrolled latest entry leads to a
            // classification. Any other activity type falls through without assigning anything.
            if (bllAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(vdrEmployee.lngPKEmployee, dtAutoenrolHistory, ref drAutoenrolHistory))
            {
                // lngAutoEnrolType is stored as an int and compared with the Activities enum
                // value.
                if (drAutoenrolHistory.lngAutoEnrolType == (int)Activities.AutoEnrolled)
                {
                    // Worker postponement applies when its date is past the 1900 threshold, which
                    // this class uses to mean "set", and strictly later than the EJ postponement
                    // date. Convert.ToDateTime parses the literal with the current culture.
                    if (vdrEmployee.dtmWorkerPostponeDate > Convert.ToDateTime("01/01/1900") && vdrEmployee.dtmWorkerPostponeDate > vdrEmployee.dtmEJPostponementDate)
                    {
                        // The company lookup's Boolean is ignored and row 0 is read directly, so
                        // an empty result throws. A duty start after the join date gives Staging.
                        // For example, a June duty start with a March join gives Staging; a join
                        // on or after the duty start gives WorkerPostponement.
                        bllCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany);
                        if (dtCompany[0].dtmDutyStart > vdrEmployee.dtmJoinDate)
                        {
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.Staging;
                        }
                        else
                        {
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.WorkerPostponement;
                        }

                    }
                    else if (vdrEmployee.dtmEJPostponementDate > Convert.ToDateTime("01/01/1900") && vdrEmployee.dtmEJPostponementDate > vdrEmployee.dtmWorkerPostponeDate)
                    {
                        // Reached when the EJ date is set and strictly later than the worker date.
                        // If both dates are set and equal, neither comparison is strictly greater,
                        // so the result is NotSet. The same happens when neither date is past the
                        // threshold.
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.EmployeeJoinsPostponement;
                    }
                    else
                    {
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.NotSet;
                    }

                }

            }
            else
            {
                // Without any history row the company decides. Its duty start must be past the
                // threshold before any type is chosen. A set EJ date then wins over the join-date
                // comparison, whereas the history path checks the worker date first.
                if (bllCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany))
                {
                    if (dtCompany[0].dtmDutyStart > Convert.ToDateTime("01/01/1900"))
                    {
                        if (vdrEmployee.dtmEJPostponementDate > Convert.ToDateTime("01/01/1900"))
                        {
                            // On this path the EJ date alone decides; the worker postponement date
                            // is not consulted.
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.EmployeeJoinsPostponement;
                        }
                        else
                        {
                            // Same staging test as the history path: a duty start strictly after
                            // the join date gives Staging, and any other join date gives
                            // WorkerPostponement.
                            if (dtCompany[0].dtmDutyStart > vdrEmployee.dtmJoinDate)
                            {
                                renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.Staging;
                            }
                            else
                            {
                                renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.WorkerPostponement;
                            }
                        }


                    }
                    else
                    {
                        // A company whose duty start is not past the threshold gives NotSet,
                        // whatever the employee's dates are.
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.NotSet;
                    }

                }
            }
            return blnReturn;
        }


        /// <summary>
        /// Returns the start of the postponement period for the employee by postponement type
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <param name="venmPostponementType"></param>
        /// <param name="rdtmStartOfPostponementPeriod"></param>
        /// <returns></returns>
        public Boolean GetPostponementStartDate(dstEmployee.tblEmployeeRow vdrEmployee, AutoEnrolmentPostponementType venmPostponementType, ref DateTime rdtmStartOfPostponementPeriod)
        {
            // Returns true on every non-throwing path except Staging, which carries
            // GetStagingDate's result. NotSet and any unhandled type assign nothing and leave the
            // caller's date as passed.
            Boolean blnReturn = true;

            clsAutoEnrolHistory bllAutoEnrolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory;

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            clsCompany bllCompany = new clsCompany();

            clsLUPayFrequency bllLUPayFrequency = new clsLUPayFrequency();
            // Placeholder frequency. GetEnumFromPK overwrites it when the employee's frequency key
            // resolves.
            PayFrequency enmPayFrequency = PayFrequency.Weekly;
            Boolean blnFoundPaymentFrequency = false;

            try
            {
                if (venmPostponementType == AutoEnrolmentPostponementType.Staging)
                {
                    // A staging postponement starts at the company's duty start.
                    blnReturn = GetStagingDate(vdrEmployee.lngFKCompany, ref rdtmStartOfPostponementPeriod);
                }
                else if (venmPostponementType == AutoEnrolmentPostponementType.WorkerPostponement)
                {
                    // A worker postponement counts from the join date.
                    rdtmStartOfPostponementPeriod = vdrEmployee.dtmJoinDate;
                }
                else if (venmPostponementType == AutoEnrolmentPostponementType.EmployeeJoinsPostponement)
                {
                    drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();
                    // When the employee has an AutoEnrolled history entry, the date of the most
                    // recent one is the EJ postponement start.
                    if (bllAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(vdrEmployee.lngPKEmployee, ref drAutoEnrolHistory, Activities.AutoEnrolled))
                    {
                        rdtmStartOfPostponementPeriod = drAutoEnrolHistory.dtmTypeDate;
                    }
                    else
                    {
                        //Employee joined before the implementation of the auto enrolment module/tables in 12/13
                        if (bllCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany))
                        {
                            // Without that history entry, the start is worked back from the stored
                            // EJ postponement end. The employee's frequency key becomes an enum,
                            // and GetPostponementStartDateFromPostponementEndDate subtracts the
                            // company's new-employee length. Example: weekly with three
                            // new-employee weeks and end date D gives D minus 21 days.
                            if (bllLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vdrEmployee.lngFKLUPayFrequency))
                            {
                                if (GetPostponementStartDateFromPostponementEndDate(enmPayFrequency, AutoEnrolmentPostponementType.EmployeeJoinsPostponement, dtCompany, vdrEmployee.dtmEJPostponementDate, ref rdtmStartOfPostponementPeriod))
                                {
                                    blnFoundPaymentFrequency = true;
                                }
                            }
                        }

                        // A false result anywhere in that chain (company read, frequency
                        // conversion or subtraction) falls back to the tax year start constant.
                        // Exceptions are rethrown rather than falling back.
                        if (!blnFoundPaymentFrequency)
                        {
                            // The tax year start constant is the last-resort start date.
                            rdtmStartOfPostponementPeriod = clsConstTaxYear.dtmTaxYearStart;
                        }
                    }
                }
            }
            catch (SqlException SQLex)
            {
                blnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Returns duty start date from company record
        /// </summary>
        /// <param name="vintPKCompany"></param>
        /// <param name="rdtmStagingDate"></param>
        /// <returns></returns>
        private Boolean GetStagingDate(Int32 vintPKCompany, ref DateTime rdtmStagingDate)
        {
            // Returns the company lookup's Boolean, but row 0 is read regardless. A lookup that
            // finds nothing therefore throws from the indexer instead of returning false.
            Boolean blnReturn = true;

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();

            clsCompany bllCompany = new clsCompany();

            try
            {
                blnReturn = bllCompany.GetCompanyRow(vintPKCompany, ref dtCompany);

                // Replaces the detached placeholder row with the fetched company row; its duty
                // start is the staging date.
                drCompany = dtCompany[0];

                rdtmStagingDate = drCompany.dtmDutyStart;

            }
            catch (SqlException SQLex)
            {
                blnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Returns all Employee records matching NI number passed
        /// </summary>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vstrNINumber"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByNINumber(Int32 vlngPKCompany, String vstrNINumber, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Filters by company and NI number together. The DAL fills the caller's table and its
            // Boolean is returned unchanged; the catch rethrows without changing the flag.
            var blnRtn = true;

            var dalEmployee = new clsDALEmployee();

            var dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee;

            try
            {
                blnRtn = dalEmployee.SelectByNINumber(vlngPKCompany, vstrNINumber, ref rdtEmployee);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching pay PK passed
        /// </summary>
        /// <param name="GetRowsByPKPay"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByPKPay(Int32 GetRowsByPKPay, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // The parameter shares the method's name and carries the pay key. Results go straight
            // into the caller's table.
            var blnRtn = true;

            var dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByPKPay(GetRowsByPKPay, ref rdtEmployee);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRtn;
        }


        /// <summary>
        /// Returns all Employee records on the company that are neither deceased nor left
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKCompanyFilterActiveEmployees(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {            
            // Passes the company key to the DAL query that excludes deceased and left employees.
            // The filtering happens in that query, not through the status text checks in this
            // class.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee() ;

            try
            {
                blnRtn = dalEmployee.SelectByFKCompanyFilterNotDeceasedAndNotLeft(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Takes a single employee row and returns the derived annual salary
        /// </summary>
        /// <param name="vdrEmployee">QUAVOLIX.Datasets.Standard.dstEmployee</param>
        /// <returns>Annualised salary</returns>
        public Double GetDerivedAnnualSalary(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Zero is only a starting value; every branch overwrites it.
            Double dblReturn = 0;

            // Salaried employees are annualised from dblSalary, all others from pay rate times
            // standard hours.
            if (IsEmployeeSalaried(vdrEmployee))
            {
                // The texts Weekly, 2-weekly and 4-weekly all return true, so each is multiplied
                // by 52. Example: salaried weekly at 500 gives 26000.
                if (IsEmployeePaidInXWeekIncrements(vdrEmployee))
                {
                    dblReturn = vdrEmployee.dblSalary * 52;
                }
                else
                {
                    // Any frequency text other than those three returns the stored salary
                    // unchanged; 30000 stays 30000.
                    dblReturn = vdrEmployee.dblSalary;
                }

            }
            else
            {
                if (IsEmployeePaidInXWeekIncrements(vdrEmployee))
                {
                    // Hourly example: a rate of 12.50 and 37.5 standard hours give 468.75, and
                    // 468.75 times 52 is 24375.
                    dblReturn = (vdrEmployee.dblPayRate * vdrEmployee.dblStdHours) * 52;
                }
                else
                {
                    // Hourly pay on a frequency that is not week-based is rate times hours with no
                    // scaling: 10 times 160 gives 1600.
                    dblReturn = vdrEmployee.dblPayRate * vdrEmployee.dblStdHours;
                }

            }

            return dblReturn;
        }

        /// <summary>
        /// Takes a bunch of unmatched values indiciating an employee row and returns the derived annual salary
        /// </summary>
        /// <returns>Annualised salary</returns>
        public Double GetDerivedAnnualSalary(Boolean vblnSalaried, 
            Double vdblSalary,
            Double vdblPayRate,
            Double vdblStdHours,
            Int32 vintLUPayFrequency)
        {
            // Applies the same rules as the row overload to loose values. The frequency key is
            // resolved through the lookup table on every call, so a key with no lookup row throws.
            Double dblReturn = 0;

            if (vblnSalaried)
            {
                if (IsEmployeePaidInXWeekIncrements(vintLUPayFrequency))
                {
                    dblReturn = vdblSalary * 52;
                }
                else
                {
                    dblReturn = vdblSalary;
                }

            }
            else
            {
                if (IsEmployeePaidInXWeekIncrements(vintLUPayFrequency))
                {
                    dblReturn = (vdblPayRate * vdblStdHours) * 52;
                }
                else
                {
                    dblReturn = vdblPayRate * vdblStdHours;
                }

            }

            return dblReturn;
        }

        /// <summary>
        /// Returns the worker postponement date if set, otherwise the employee join postponement date if set,
        /// otherwise 01/01/1800
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <returns></returns>
        public DateTime GetPostponementEndDate(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // The worker date takes priority whenever it is past the threshold, even if the EJ
            // date is later; GetPostponementType compares the two instead. When neither is set,
            // the 1800 literal is returned, not the default-column constant used elsewhere.
            if (vdrEmployee.dtmWorkerPostponeDate > Convert.ToDateTime("01/01/1900"))
            {
                return vdrEmployee.dtmWorkerPostponeDate;
            }
            else if (vdrEmployee.dtmEJPostponementDate > Convert.ToDateTime("01/01/1900"))
            {
                return vdrEmployee.dtmEJPostponementDate;
            }
            else
            {
                return Convert.ToDateTime("01/01/1800");
            }
        }


        /// <summary>
        /// Moves the seed by whole increments towards the period start, then one increment further
        /// if the result is still before the company's duty start. Example: increment 14 and a
        /// start 45 days after the seed give 45/14 = 3, so seed plus 42; with the duty start at
        /// seed plus 44, the result becomes seed plus 56. The duty-start check applies whatever
        /// date is passed as the period start.
        /// </summary>
        private DateTime DeriveFutureWeeklyPostponementEndDate(DateTime vdtmSeed, DateTime vdtmPostponementPeriodStart, dstCompany.tblCompanyDataTable vdtCompany, Int32 vintIncrement)
        {
            DateTime dtmReturn = new DateTime();
            Int32 intDifferenceInterval = 0;

            try
            {
                // Integer division truncates towards zero. A start 20 days before the seed with
                // increment 14 gives -1, so the seed moves back 14 days and lands after the start.
                // An increment of zero would divide by zero; the callers pass 7, 14 or 28.
                intDifferenceInterval = (vdtmPostponementPeriodStart - vdtmSeed).Days / vintIncrement;
                dtmReturn = vdtmSeed.AddDays(intDifferenceInterval * vintIncrement);
                // The comparison is strict, so a result equal to the duty start stays where it is.
                if (dtmReturn < vdtCompany[0].dtmDutyStart)
                {
                    dtmReturn = dtmReturn.AddDays(vintIncrement);
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dtmReturn;

        }


        /// <summary>
        /// Weekly, fortnightly and four-weekly frequencies use the helper above. Every other
        /// frequency is treated as monthly, and the seed moves by the calendar-month gap to the
        /// period start. All callers pass the company's duty start as the period start.
        /// </summary>
        private DateTime GetFirstFutureTaxYearDateAfterDutyStart(dstCompany.tblCompanyDataTable vdtCompany, DateTime vdtmSeed, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, DateTime vdtmPostponementPeriodStart)
        {
            DateTime dtmReturn = new DateTime();
            Int32 intDifferenceInterval = 0;

            clsDate bllDate = new clsDate();

            try
            {
                // Any frequency outside the three week-based ones takes the month path in the
                // default branch.
                switch (venmPayFrequency)
                {
                    case DraleRix.Payroll.Enums.PayFrequency.FortNightly:
                        dtmReturn = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 14);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                        dtmReturn = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 4 * 7);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                        dtmReturn = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 7);
                        break;


                    default:
                        // The month gap ignores days. A seed on the 28th with a period start on
                        // the 10th three months later gives 3 and lands on the 28th, already after
                        // the start. With a start on the 30th, the result is still before it, so
                        // one more month is added.
                        intDifferenceInterval = ((vdtmPostponementPeriodStart.Year - vdtmSeed.Year) * 12) + (vdtmPostponementPeriodStart.Month - vdtmSeed.Month);
                        // AddMonths clamps to the target month's length. A seed on the 31st moved
                        // into a 30-day month lands on the 30th and keeps that day number
                        // afterwards; the sibling helper for other tax years restores month-end
                        // instead.
                        dtmReturn = vdtmSeed.AddMonths(intDifferenceInterval);
                        // Only a result strictly before the start triggers the extra month;
                        // landing exactly on the start keeps it.
                        if (dtmReturn < vdtmPostponementPeriodStart)
                        {
                            dtmReturn = dtmReturn.AddMonths(1);
                        }
                        break;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dtmReturn;

        }


        /// <summary>
        /// Returns employees with no password
        /// </summary>
        /// <returns></returns>
        public Boolean GetEmployeesWithNoPassword(ref dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable rdtEmployeesWithoutPassword)
        {
            // Pass-through to the DAL query. Rows land in the caller's table typed for the
            // stored-procedure result.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectEmployeesWithNoPassword(ref rdtEmployeesWithoutPassword);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }


        /// <summary>
        /// returns the derived postponment end date for a company implement On Staging
        /// </summary>
        /// <param name="venmPayFrequency"></param>
        /// <param name="vdtCompany"></param>
        /// <param name="rdtmPostponementEndDate"></param>
        /// <returns></returns>
        public Boolean GetDerivedStagingPostponementEndDate(DraleRix.Payroll.Enums.PayFrequency venmPayFrequency,
            dstCompany.tblCompanyDataTable vdtCompany,            
            ref DateTime rdtmPostponementEndDate)
        {
            // Ends as the result of the last pay-period call made. The future and previous
            // tax-year adjustments run only when that call reported true, while the final
            // frequency switch always runs.
            Boolean blnReturn = true;

            clsDate bllDate = new clsDate();

            clsPay bllPay = new clsPay();

            // Classifies the duty start against the current tax year constants. The class decides
            // which date supplies the period number and how the period end is adjusted afterwards.
            DraleRix.Payroll.Enums.TaxYear enmTaxYear = DraleRix.Payroll.Enums.TaxYear.CurrentTaxYear;

            // Period number handed to the pay methods. It starts at 1 and is replaced by
            // GetTaxWMFromPayslipDate in every tax-year branch.
            Int32 intWM = 1;
            // Stays at DateTime's default (year 1) if the company's PRP type matches neither
            // handled value, and that date then flows into the frequency switch below.
            DateTime dtmPRPEndDate = new DateTime();
            DateTime dtmPRPStartDate = new DateTime();
            DateTime dtmTaxPeriodEnd = new DateTime();

            Int32 intPayFrequency = 0;
            String strPayFrequency = "";

            clsLUPayFrequency bllLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // A company that defines its own staging postponement takes its stored delay
                // assessment date as the end, and nothing else is computed.
                if (vdtCompany[0].blnDefineOwnPostponementOnStaging)
                {
                    rdtmPostponementEndDate = vdtCompany[0].dtmDelayAssessmentDate;
                }
                else
                {
                    // Duty start after the current tax year: the period number is taken for the
                    // date with month 4 and day 6 in the calendar year of the tax-year-end
                    // constant. The period end found from it is later moved forward towards the
                    // duty start.
                    if (vdtCompany[0].dtmDutyStart > clsConstTaxYear.dtmTaxYearEnd)
                    {
                        enmTaxYear = DraleRix.Payroll.Enums.TaxYear.FutureTaxYear;

                        dtmTaxPeriodEnd = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year, 4, 6);
                        // Its Boolean becomes the method's result until a later pay call
                        // overwrites it.
                        blnReturn = bllPay.GetTaxWMFromPayslipDate(dtmTaxPeriodEnd, venmPayFrequency, ref intWM);
                    }
                    else if (vdtCompany[0].dtmDutyStart >= clsConstTaxYear.dtmTaxYearStart)
                    {
                        enmTaxYear = DraleRix.Payroll.Enums.TaxYear.CurrentTaxYear;

                        blnReturn = bllPay.GetTaxWMFromPayslipDate(vdtCompany[0].dtmDutyStart, venmPayFrequency, ref intWM);
                    }
                    else
                    {
                        enmTaxYear = DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear;

                        // Duty start before the current tax year: a month 4, day 6 anchor is built
                        // in the tax-year-end's year. The year before is used when the duty
                        // start's month is at most 4 and its day is below 6.
                        if (vdtCompany[0].dtmDutyStart.Month <= 4 && vdtCompany[0].dtmDutyStart.Day < 6)
                        {
                            dtmTaxPeriodEnd = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year - 1, 4, 6);
                        }
                        else
                        {
                            dtmTaxPeriodEnd = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year, 4, 6);
                        }

                        // The period end found from the previous-year anchor is later walked back
                        // to the period covering the duty start.
                        blnReturn = bllPay.GetTaxWMFromPayslipDate(dtmTaxPeriodEnd, venmPayFrequency, ref intWM);
                    }

                    // The pay methods take the frequency description text, so the enum becomes its
                    // lookup key and then that text. Both calls' Booleans are ignored, and a
                    // failure leaves the text empty.
                    bllLUPayFrequency.GetPKFromEnum(ref intPayFrequency, venmPayFrequency);
                    bllLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, intPayFrequency);

                    // There are three ways to find the first period end: tax-period boundaries
                    // when the company aligns PRP to tax periods, otherwise the company's payslip
                    // date or its pay period end for the period number.
                    if (vdtCompany[0].blnPRPalignedToTaxperiod)
                    {
                        blnReturn = bllPay.GetStartAndEndOfTaxPeriod(intWM, strPayFrequency, ref dtmPRPStartDate, ref dtmPRPEndDate);

                        // The adjustment runs only when the tax-period lookup succeeded. Otherwise
                        // the end date stays as that call left it.
                        if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.FutureTaxYear && blnReturn)
                        {
                            // Future year: the period end is moved forward by whole periods
                            // towards the duty start.
                            dtmPRPEndDate = GetFirstFutureTaxYearDateAfterDutyStart(vdtCompany, dtmPRPEndDate, venmPayFrequency, vdtCompany[0].dtmDutyStart);
                        }
                        else if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear && blnReturn)
                        {
                            // Previous year: the period end is walked back one period at a time
                            // until its period covers the duty start.
                            dtmPRPEndDate = GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtCompany[0].dtmDutyStart, dtmPRPEndDate, venmPayFrequency);
                        }

                    }
                    else
                    {
                        // The PRP type is stored as an int and compared with the PayPeriodPRPTypes
                        // values.
                        if (vdtCompany[0].lngenmPayPeriodPRPType == (int)DraleRix.Payroll.Enums.PayPeriodPRPTypes.Payslip)
                        {
                            // Payslip-based PRP: the payslip date for the period becomes the end
                            // date, and the same future and previous adjustments follow.
                            blnReturn = bllPay.GetPayslipDateFromPayPeriod(strPayFrequency, intWM, vdtCompany[0].lngPKCompany, ref dtmPRPEndDate);

                            if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.FutureTaxYear && blnReturn)
                            {
                                dtmPRPEndDate = GetFirstFutureTaxYearDateAfterDutyStart(vdtCompany, dtmPRPEndDate, venmPayFrequency, vdtCompany[0].dtmDutyStart);
                            }
                            else if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear && blnReturn)
                            {
                                dtmPRPEndDate = GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtCompany[0].dtmDutyStart, dtmPRPEndDate, venmPayFrequency);
                            }

                        }
                        else if (vdtCompany[0].lngenmPayPeriodPRPType == (int)DraleRix.Payroll.Enums.PayPeriodPRPTypes.PayPeriodEnd)
                        {
                            // Pay-period-end PRP: the company's own period boundaries for the
                            // period number supply the end date.
                            blnReturn = bllPay.GetStartAndEndOfPayPeriod(vdtCompany[0].lngPKCompany, intWM, strPayFrequency, ref dtmPRPStartDate, ref dtmPRPEndDate);

                            if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.FutureTaxYear && blnReturn)
                            {
                                dtmPRPEndDate = GetFirstFutureTaxYearDateAfterDutyStart(vdtCompany, dtmPRPEndDate, venmPayFrequency, vdtCompany[0].dtmDutyStart);
                            }
                            else if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear && blnReturn)
                            {
                                dtmPRPEndDate = GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtCompany[0].dtmDutyStart, dtmPRPEndDate, venmPayFrequency);
                            }

                        }
                    }

                    // Each week-based case pushes the end one period on when it is not after the
                    // duty start, then adds the company's staging length in weeks. Example:
                    // weekly, end equal to the duty start, lngWeeklyPostponement of 3: plus 7
                    // days, then plus 21, so the end is duty start plus 28 days.
                    switch (venmPayFrequency)
                    {
                        case DraleRix.Payroll.Enums.PayFrequency.FortNightly:
                            //code below is to combat discepancies between employee join dates and period start/end dates
                            if (dtmPRPEndDate <= vdtCompany[0].dtmDutyStart)
                            {
                                // Moves one fortnight forward when the end is on or before the
                                // duty start.
                                dtmPRPEndDate = dtmPRPEndDate.AddDays(14);
                            }
                            // The fortnightly length is stored in weeks and multiplied by 7, so a
                            // value of 4 adds 28 days.
                            rdtmPostponementEndDate = dtmPRPEndDate.AddDays(vdtCompany[0].lngTwoWeeklyPostponement * 7);
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                            //code below is to combat discepancies between employee join dates and period start/end dates
                            if (dtmPRPEndDate <= vdtCompany[0].dtmDutyStart)
                            {
                                dtmPRPEndDate = dtmPRPEndDate.AddDays(28);
                            }
                            // Four-weekly uses the same weeks-to-days conversion: a value of 8
                            // adds 56 days.
                            rdtmPostponementEndDate = dtmPRPEndDate.AddDays(vdtCompany[0].lngFourWeeklyPostponement * 7);
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                            //code below is to combat discepancies between employee join dates and period start/end dates
                            if (dtmPRPEndDate <= vdtCompany[0].dtmDutyStart)
                            {
                                dtmPRPEndDate = dtmPRPEndDate.AddDays(7);
                            }

                            rdtmPostponementEndDate = dtmPRPEndDate.AddDays(vdtCompany[0].lngWeeklyPostponement * 7);


                            break;
                        // Every other frequency is treated as monthly. The month-end flag keeps a
                        // period end that falls on the last day of its month on the last day after
                        // month arithmetic.
                        default:
                            //code below is to ensure the 31st of the month doenst roll over into first of next month subsequationly            
                            bllDate = new clsDate();
                            Boolean blnIsLastDayOfMonth = false;

                            // Example: a period end of 30 April is its month's last day, so three
                            // months later becomes 31 July; AddMonths alone would give 30 July.
                            if (dtmPRPEndDate.Day == bllDate.GetDateOfLastDayOfTheMonth(dtmPRPEndDate).Day)
                            {
                                blnIsLastDayOfMonth = true;
                            }

                            //code below is to combat discepancies between employee join dates and period start/end dates
                            if (dtmPRPEndDate <= vdtCompany[0].dtmDutyStart)
                            {
                                // One extra month is added when the end is not after the duty
                                // start, snapped to month-end if the original end was a month-end.
                                if (blnIsLastDayOfMonth)
                                {
                                    // A month-end end moves to the next month's last day, so 30
                                    // April becomes 31 May.
                                    dtmPRPEndDate = bllDate.GetDateOfLastDayOfTheMonth(dtmPRPEndDate.AddMonths(1));
                                }
                                else
                                {
                                    // Any other end keeps its day number, so 15 April becomes 15
                                    // May.
                                    dtmPRPEndDate = dtmPRPEndDate.AddMonths(1);
                                }
                            }


                            if (blnIsLastDayOfMonth)
                            {
                                // The monthly staging length is added in calendar months.
                                rdtmPostponementEndDate = bllDate.GetDateOfLastDayOfTheMonth(dtmPRPEndDate.AddMonths(vdtCompany[0].lngMonthlyPostponement));
                            }
                            else
                            {
                                // An end that is not a month-end moves by plain AddMonths, which
                                // clamps the day when the target month is shorter.
                                rdtmPostponementEndDate = dtmPRPEndDate.AddMonths(vdtCompany[0].lngMonthlyPostponement);
                            }
                            break;
                    }
                }


            }
            catch (Exception ex)
            {
                // Any failure, including indexing an empty company table, is rethrown.
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Uses the same week-based alignment as the future-year helper, but the monthly path keeps
        /// a month-end seed on month-ends. The new-employee calculation passes the join date as the
        /// period start, while the week-based path still checks against the company's duty start.
        /// </summary>
        private DateTime GetFirstOtherTaxYearDateAfterDutyStart(dstCompany.tblCompanyDataTable vdtCompany, DateTime vdtmSeed, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, DateTime vdtmPostponementPeriodStart)
        {
            DateTime dtmReturn = new DateTime();
            Int32 intDifferenceInterval = 0;

            clsDate bllDate = new clsDate();
            Boolean blnLastDayOfMonthSeed = false;

            try
            {
                switch (venmPayFrequency)
                {
                    case DraleRix.Payroll.Enums.PayFrequency.FortNightly:
                        dtmReturn = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 14);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                        dtmReturn = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 4 * 7);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                        dtmReturn = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 7);
                        break;
                    default:
                        // Example: a seed of 30 April, the last day of its month, and a period
                        // start of 15 July give a 3-month gap, so 30 July, snapped to 31 July.
                        // That is not before the start, so it stays.
                        intDifferenceInterval = ((vdtmPostponementPeriodStart.Year - vdtmSeed.Year) * 12) + (vdtmPostponementPeriodStart.Month - vdtmSeed.Month);

                        // Month-end detection uses the seed's own month.
                        if (vdtmSeed.Day == bllDate.GetDateOfLastDayOfTheMonth(vdtmSeed).Day)
                        {
                            blnLastDayOfMonthSeed = true;
                        }

                        dtmReturn = vdtmSeed.AddMonths(intDifferenceInterval);

                        if (blnLastDayOfMonthSeed)
                        {
                            dtmReturn = bllDate.GetDateOfLastDayOfTheMonth(dtmReturn);
                        }

                        // The extra month uses AddMonths alone and does not snap again, so 30
                        // November becomes 30 December.
                        if (dtmReturn < vdtmPostponementPeriodStart)
                        {
                            dtmReturn = dtmReturn.AddMonths(1);
                        }
                        break;
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }

            return dtmReturn;
        }




        /// <summary>
        /// returns the derived postponement end date for new employee implement On Staging
        /// </summary>
        /// <param name="venmPayFrequency"></param>
        /// <param name="vdtCompany"></param>
        /// <param name="vdtmJoinDate"></param>
        /// <param name="rdtmPostponementEndDate"></param>
        /// <returns></returns>
        public Boolean GetDerivedNewEmployeePostponementEndDate(DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, dstCompany.tblCompanyDataTable vdtCompany, DateTime vdtmJoinDate, ref DateTime rdtmPostponementEndDate)
        {
            // Follows the staging calculation, except that the join date replaces the duty start
            // for tax-year classification and alignment, and the company's NewEmp lengths are
            // added. Returns the last pay call's result.
            Boolean blnReturn = true;

            clsDate bllDate = new clsDate();

            clsPay bllPay = new clsPay();

            DraleRix.Payroll.Enums.TaxYear enmTaxYear = DraleRix.Payroll.Enums.TaxYear.CurrentTaxYear;

            Int32 intWM = 1;
            DateTime dtmPRPEndDate = new DateTime();
            DateTime dtmPRPStartDate = new DateTime();
            DateTime dtmTaxPeriodEnd = new DateTime();
            Int32 intPayFrequency = 0;
            String strPayFrequency = "";

            clsLUPayFrequency bllLUPayFrequency = new clsLUPayFrequency();



            try
            {

                // Seeds the period number with the frequency's week count. The future and current
                // branches replace it; in the previous-tax-year branch this value is the one that
                // reaches the pay-period calls.
                bllLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref intWM);
                // Join after the current tax year: the period number comes from the month 4, day 6
                // date in the tax-year-end's calendar year.
                if (vdtmJoinDate > clsConstTaxYear.dtmTaxYearEnd)
                {
                    enmTaxYear = DraleRix.Payroll.Enums.TaxYear.FutureTaxYear;

                    dtmTaxPeriodEnd = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year, 4, 6);
                    blnReturn = bllPay.GetTaxWMFromPayslipDate(dtmTaxPeriodEnd, venmPayFrequency, ref intWM);
                }
                else if (vdtmJoinDate >= clsConstTaxYear.dtmTaxYearStart)
                {
                    enmTaxYear = DraleRix.Payroll.Enums.TaxYear.CurrentTaxYear;

                    // Join within the current tax year: the join date's own period number is used.
                    blnReturn = bllPay.GetTaxWMFromPayslipDate(vdtmJoinDate, venmPayFrequency, ref intWM);
                }
                else
                {
                    // Join before the current tax year: the period end found below is later walked
                    // back to the join date's period.
                    enmTaxYear = DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear;

                    dtmTaxPeriodEnd = vdtmJoinDate;
                }

                // The pay-period calls need the frequency text, as in the staging calculation.
                bllLUPayFrequency.GetPKFromEnum(ref intPayFrequency, venmPayFrequency);
                bllLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, intPayFrequency);

                if (vdtCompany[0].blnPRPalignedToTaxperiod)
                {
                    // Tax-period alignment uses the period number chosen above.
                    blnReturn = bllPay.GetStartAndEndOfTaxPeriod(intWM, strPayFrequency, ref dtmPRPStartDate, ref dtmPRPEndDate);

                    if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.FutureTaxYear && blnReturn)
                    {
                        // Aligns the period end with the join date as the target. See the helper
                        // for how week-based and monthly frequencies differ.
                        dtmPRPEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmPRPEndDate, venmPayFrequency, vdtmJoinDate);
                    }
                    else if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear && blnReturn)
                    {
                        dtmPRPEndDate = GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtmJoinDate, dtmPRPEndDate, venmPayFrequency);
                    }
                }
                else
                {
                    // Payslip and pay-period-end types work as in the staging version, but
                    // relative to the join date.
                    if (vdtCompany[0].lngenmPayPeriodPRPType == (int)DraleRix.Payroll.Enums.PayPeriodPRPTypes.Payslip)
                    {
                        blnReturn = bllPay.GetPayslipDateFromPayPeriod(strPayFrequency, intWM, vdtCompany[0].lngPKCompany, ref dtmPRPEndDate);

                        if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.FutureTaxYear && blnReturn)
                        {
                            dtmPRPEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmPRPEndDate, venmPayFrequency, vdtmJoinDate);
                        }
                        else if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear && blnReturn)
                        {
                            dtmPRPEndDate = GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtmJoinDate, dtmPRPEndDate, venmPayFrequency);
                        }

                    }
                    else if (vdtCompany[0].lngenmPayPeriodPRPType == (int)DraleRix.Payroll.Enums.PayPeriodPRPTypes.PayPeriodEnd)
                    {
                        blnReturn = bllPay.GetStartAndEndOfPayPeriod(vdtCompany[0].lngPKCompany, intWM, strPayFrequency, ref dtmPRPStartDate, ref dtmPRPEndDate);

                        if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.FutureTaxYear && blnReturn)
                        {
                            dtmPRPEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmPRPEndDate, venmPayFrequency, vdtmJoinDate);
                        }
                        else if (enmTaxYear == DraleRix.Payroll.Enums.TaxYear.PreviousTaxYear && blnReturn)
                        {
                            dtmPRPEndDate = GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtmJoinDate, dtmPRPEndDate, venmPayFrequency);
                        }

                    }
                }

                // Week-based cases add one period only when the end is strictly before the join
                // date, so an end equal to the join date is kept. The staging switch also moves an
                // end equal to the duty start.
                switch (venmPayFrequency)
                {
                    case DraleRix.Payroll.Enums.PayFrequency.FortNightly:
                        //code below is to combat discepancies between employee join dates and period start/end dates
                        if (dtmPRPEndDate < vdtmJoinDate)
                        {
                            // One fortnight forward when the end is before the join date.
                            dtmPRPEndDate = dtmPRPEndDate.AddDays(14);
                        }
                        // Example: a fortnightly end 10 days after the join date and
                        // lngTwoWeeklyPostponementNewEmp of 3 give the join date plus 10 plus 21
                        // days.
                        rdtmPostponementEndDate = dtmPRPEndDate.AddDays(vdtCompany[0].lngTwoWeeklyPostponementNewEmp * 7);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                        //code below is to combat discepancies between employee join dates and period start/end dates
                        if (dtmPRPEndDate < vdtmJoinDate)
                        {
                            // Four-weekly moves 28 days when the end is before the join date.
                            dtmPRPEndDate = dtmPRPEndDate.AddDays(28);
                        }
                        rdtmPostponementEndDate = dtmPRPEndDate.AddDays(vdtCompany[0].lngFourWeeklyPostponementNewEmp * 7);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                        //code below is to combat discepancies between employee join dates and period start/end dates
                        if (dtmPRPEndDate < vdtmJoinDate)
                        {
                            dtmPRPEndDate = dtmPRPEndDate.AddDays(7);
                        }
                        rdtmPostponementEndDate = dtmPRPEndDate.AddDays(vdtCompany[0].lngWeeklyPostponementNewEmp * 7);
                        break;
                    // Monthly and any other frequency: one month is added if the end is before the
                    // join date, then the new-employee months are added and the result is always
                    // snapped to month-end. Example: an end of 15 March with 2 months becomes 15
                    // May, then 31 May.
                    default:
                        bllDate = new clsDate();
                        //code below is to combat discepancies between employee join dates and period start/end dates
                        if (dtmPRPEndDate < vdtmJoinDate)
                        {
                            // Plain AddMonths here. The snap to month-end happens only on the
                            // final result.
                            dtmPRPEndDate = dtmPRPEndDate.AddMonths(1);
                        }
                        rdtmPostponementEndDate = bllDate.GetDateOfLastDayOfTheMonth(dtmPRPEndDate.AddMonths(vdtCompany[0].lngMonthlyPostponementNewEmp));
                        break;
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Steps the first postponement end date back by pay period until its period covers the date to match
        /// </summary>
        /// <param name="vdtmDateToMatch"></param>
        /// <param name="vdtmFirstPostponementEndDate"></param>
        /// <param name="venmPayFrequency"></param>
        /// <returns></returns>
        public DateTime GetPostponementEndDateInPreviousTaxYearByPayFrequency(DateTime vdtmDateToMatch, DateTime vdtmFirstPostponementEndDate, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency)
        {
            // Walks the end date back one pay period at a time until the approximate start of its
            // period is on or before the date to match. Weekly example: a first end at day 100
            // gives a lower end of 94; matching day 80 steps to 87 and 93, then 80 and 86, and
            // stops because 80 is not after 80, returning day 86.
            Int32 intIterator = 0;
            Boolean blnMonth = false;
            DateTime dtmApproxLowerEnd = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmNewPostponementEndDateInIncrements = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            try
            {
                switch (venmPayFrequency)
                {
                    case DraleRix.Payroll.Enums.PayFrequency.FortNightly:
                        intIterator = 14;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                        intIterator = 28;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                        intIterator = 7;
                        break;
                    default:
                        // Monthly and all other frequencies step by one calendar month.
                        blnMonth = true;
                        intIterator = 1;
                        break;
                }

                // The end starts at the first postponement end. It is returned unchanged when the
                // first lower end is already on or before the date to match.
                dtmNewPostponementEndDateInIncrements = vdtmFirstPostponementEndDate;

                if (blnMonth)
                {
                    clsDate bllDate = new clsDate();

                    // The monthly lower end is one month back plus a day, so an end of 31 March
                    // gives 1 March.
                    dtmApproxLowerEnd = vdtmFirstPostponementEndDate.AddMonths(intIterator * -1).AddDays(1);

                    // The loop stops once the lower end is on or before the date; a date far in
                    // the past walks back many periods.
                    while (dtmApproxLowerEnd > vdtmDateToMatch)
                    {
                        dtmApproxLowerEnd = dtmApproxLowerEnd.AddMonths(intIterator * -1);

                        // Each step moves the end back a month and snaps it to month-end, so 31
                        // March becomes the last day of February, then 31 January.
                        dtmNewPostponementEndDateInIncrements = bllDate.GetDateOfLastDayOfTheMonth(dtmNewPostponementEndDateInIncrements.AddMonths(intIterator * -1));
                    }
                }
                else
                {
                    // The week-based lower end is the day after one period back: end day 100 with
                    // increment 14 gives day 87.
                    dtmApproxLowerEnd = vdtmFirstPostponementEndDate.AddDays((intIterator * -1) + 1);

                    while (dtmApproxLowerEnd > vdtmDateToMatch)
                    {
                        dtmApproxLowerEnd = dtmApproxLowerEnd.AddDays(intIterator * -1);

                        // The end and the lower end move back together, so the lower end stays one
                        // day after the previous period's end.
                        dtmNewPostponementEndDateInIncrements = dtmNewPostponementEndDateInIncrements.AddDays(intIterator * -1);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dtmNewPostponementEndDateInIncrements;
        }

        /// <summary>
        /// this method determines the start date of the postpronment by pay frequency from the postponement end date & included a parameter of argument type AutoEnrolmentPostponementType
        /// </summary>
        /// <param name="venmPayFrequency"></param>
        /// <param name="venmAutoEnrolmentPostponementType"></param>
        /// <param name="vdtCompany"></param>
        /// <param name="vdtmPostponementEndDate"></param>
        /// <param name="rdtmPostponementStartDate"></param>
        /// <returns></returns>
        public Boolean GetPostponementStartDateFromPostponementEndDate(DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, AutoEnrolmentPostponementType venmAutoEnrolmentPostponementType, dstCompany.tblCompanyDataTable vdtCompany, DateTime vdtmPostponementEndDate, ref DateTime rdtmPostponementStartDate)
        {
            // Subtracts the company's postponement length from the end date. Worker and EJ
            // postponement both use the NewEmp lengths, and staging uses the staging lengths.
            // NotSet or any other type assigns nothing and the method still returns true. Example:
            // fortnightly EJ with lngTwoWeeklyPostponementNewEmp of 2 moves back 14 days.
            Boolean blnReturn = true;

            try
            {
                switch (venmPayFrequency)
                {
                    case DraleRix.Payroll.Enums.PayFrequency.FortNightly:

                        switch (venmAutoEnrolmentPostponementType)
                        {
                            case AutoEnrolmentPostponementType.EmployeeJoinsPostponement:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngTwoWeeklyPostponementNewEmp * 7) * -1);
                                break;
                            case AutoEnrolmentPostponementType.WorkerPostponement:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngTwoWeeklyPostponementNewEmp * 7) * -1);
                                break;
                            case AutoEnrolmentPostponementType.Staging:
                                // Staging uses the company's staging fortnightly length, not the
                                // new-employee one.
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngTwoWeeklyPostponement * 7) * -1);
                                break;
                        }

                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:

                        switch (venmAutoEnrolmentPostponementType)
                        {
                            case AutoEnrolmentPostponementType.EmployeeJoinsPostponement:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngFourWeeklyPostponementNewEmp * 7) * -1);
                                break;
                            case AutoEnrolmentPostponementType.WorkerPostponement:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngFourWeeklyPostponementNewEmp * 7) * -1);
                                break;
                            case AutoEnrolmentPostponementType.Staging:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngFourWeeklyPostponement * 7) * -1);
                                break;
                        }

                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Weekly:

                        switch (venmAutoEnrolmentPostponementType)
                        {
                            case AutoEnrolmentPostponementType.EmployeeJoinsPostponement:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngWeeklyPostponementNewEmp * 7) * -1);
                                break;
                            case AutoEnrolmentPostponementType.WorkerPostponement:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngWeeklyPostponementNewEmp * 7) * -1);
                                break;
                            case AutoEnrolmentPostponementType.Staging:
                                rdtmPostponementStartDate = vdtmPostponementEndDate.AddDays((vdtCompany[0].lngWeeklyPostponement * 7) * -1);
                                break;
                        }

                        break;
                    default:
                        // Monthly results are snapped to month-end after the months are
                        // subtracted: an end of 15 June with one month gives 15 May, then 31 May.
                        clsDate bllDate = new clsDate();

                        switch (venmAutoEnrolmentPostponementType)
                        {
                            case AutoEnrolmentPostponementType.EmployeeJoinsPostponement:
                                rdtmPostponementStartDate = bllDate.GetDateOfLastDayOfTheMonth(vdtmPostponementEndDate.AddMonths((vdtCompany[0].lngMonthlyPostponementNewEmp) * -1));
                                break;
                            case AutoEnrolmentPostponementType.WorkerPostponement:
                                rdtmPostponementStartDate = bllDate.GetDateOfLastDayOfTheMonth(vdtmPostponementEndDate.AddMonths((vdtCompany[0].lngMonthlyPostponementNewEmp) * -1));
                                break;
                            case AutoEnrolmentPostponementType.Staging:
                                // Monthly staging uses lngMonthlyPostponement.
                                rdtmPostponementStartDate = bllDate.GetDateOfLastDayOfTheMonth(vdtmPostponementEndDate.AddMonths((vdtCompany[0].lngMonthlyPostponement) * -1));
                                break;
                        }
                        break;
                }

            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// The deferral falls on the day after the postponement end, checking the worker date first
        /// and then the EJ date, so a worker postponement ending on day D defers to D plus 1. With
        /// neither date set, the 1800 literal is returned.
        /// </summary>
        public DateTime GetDeferralDate(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.blnNoPostponement)
            {
                // blnNoPostponement short-circuits to the default-value constant, which differs
                // from the 1800 literal returned when no dates are set.
                return Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            else
            {
                if (vdrEmployee.dtmWorkerPostponeDate > Convert.ToDateTime("01/01/1900"))
                {
                    // The worker date is checked first, whichever of the two dates is later.
                    return vdrEmployee.dtmWorkerPostponeDate.AddDays(1);
                }
                else if (vdrEmployee.dtmEJPostponementDate > Convert.ToDateTime("01/01/1900"))
                {
                    return vdrEmployee.dtmEJPostponementDate.AddDays(1);
                }
                else
                {
                    return Convert.ToDateTime("01/01/1800");
                }
            }
        }

        /// <summary>
        /// Loose-value overload with the same order of checks.
        /// </summary>
        public DateTime GetDeferralDate(DateTime vdtmWorkerPostponeDate, DateTime vdtmEJPostponementDate, Boolean blnNoPostponement)
        {
            if (blnNoPostponement)
            {
                return Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            else
            {
                if (vdtmWorkerPostponeDate > Convert.ToDateTime("01/01/1900"))
                {
                    return vdtmWorkerPostponeDate.AddDays(1);
                }
                else if (vdtmEJPostponementDate > Convert.ToDateTime("01/01/1900"))
                {
                    return vdtmEJPostponementDate.AddDays(1);
                }
                else
                {
                    return Convert.ToDateTime("01/01/1800");
                }
            }
        }

        /// <summary>
        /// Returns the String status of the payroll
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <returns></returns>
        public String GetEmployeePayrollStatus(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Reads the lookup row for the employee's status key. The lookup's Boolean is ignored,
            // and an empty table gives an empty string, which IsEmployeeLeaver and IsEmployeeDead
            // read as neither status.
            clsLUPayrollStatus bllLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtLUPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();

            string strPayrollStatus = "";

            try
            {

                bllLUPayrollStatus.GetLUPayrollStatusRow(vdrEmployee.lngFKLUPayrollStatus, ref dtLUPayrollStatus);

                if (dtLUPayrollStatus.Rows.Count > 0)
                {
                    strPayrollStatus = dtLUPayrollStatus[0].strPayrollStatus;
                }
                else
                {
                    strPayrollStatus = "";
                }

                return strPayrollStatus;
            }
            catch (Exception ex)
            {
                throw ex;
            }


        }

        /// <summary>
        /// Returns the String status of the payroll
        /// </summary>
        /// <param name="vintFKLUPayrollStatus"></param>
        /// <returns></returns>
        public String GetEmployeePayrollStatus(Int32 vintFKLUPayrollStatus)
        {
            // Has no empty-table check, unlike the row overload. A key without a lookup row makes
            // the indexer throw, and the catch rethrows it to the key-based leaver and deceased
            // tests.
            clsLUPayrollStatus bllLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtLUPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();

            string strPayrollStatus = "";

            try
            {

                bllLUPayrollStatus.GetLUPayrollStatusRow(vintFKLUPayrollStatus, ref dtLUPayrollStatus);

                strPayrollStatus = dtLUPayrollStatus[0].strPayrollStatus;

                return strPayrollStatus;
            }
            catch (Exception ex)
            {
                throw ex;
            }


        }

        /// <summary>
        /// Takes employee date of birth and returns the retirement age
        /// </summary>
        /// <param name="vdtmDOB">DOB</param>
        /// <returns>retirement age</returns>
        public int GetRetirementAge(DateTime vdtmDOB, Boolean vblnFemale)
        {
            // Zero is replaced on every branch.
            int intRetirementAge = 0;

            try
            {
                // Both branches use banded date-of-birth tables. Within a band, the age is the
                // whole number of 365-day blocks from the birth date to that band's fixed date,
                // computed by GetYearsBetweenDates. Convert.ToDateTime parses every literal with
                // the current culture, so the day/month order of these strings follows that
                // culture.
                if (vblnFemale)
                {

                    // Female birth dates before the first band get a flat 60.
                    if (vdtmDOB < Convert.ToDateTime("06/04/1950"))
                    {
                        intRetirementAge = 60;
                    }
                    else
                    {
                        // Bands are checked in ascending order and each covers roughly one month
                        // of birth dates. The first match wins.
                        if (vdtmDOB >= Convert.ToDateTime("06/04/1950") && vdtmDOB <= Convert.ToDateTime("05/05/1950"))
                        {
                            // Example: a birth date 21950 days before the band's date gives
                            // 21950/365 = 60.1, truncated to 60.
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2010"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1950") && vdtmDOB <= Convert.ToDateTime("05/06/1950"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2010"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1950") && vdtmDOB <= Convert.ToDateTime("05/07/1950"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2010"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1950") && vdtmDOB <= Convert.ToDateTime("05/08/1950"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2010"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1950") && vdtmDOB <= Convert.ToDateTime("05/09/1950"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2011"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1950") && vdtmDOB <= Convert.ToDateTime("05/10/1950"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2011"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1950") && vdtmDOB <= Convert.ToDateTime("05/11/1950"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2011"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1950") && vdtmDOB <= Convert.ToDateTime("05/12/1950"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2011"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1950") && vdtmDOB <= Convert.ToDateTime("05/01/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2011"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1951") && vdtmDOB <= Convert.ToDateTime("05/02/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2011"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1951") && vdtmDOB <= Convert.ToDateTime("05/03/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2012"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1951") && vdtmDOB <= Convert.ToDateTime("05/04/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2012"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1951") && vdtmDOB <= Convert.ToDateTime("05/05/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2012"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1951") && vdtmDOB <= Convert.ToDateTime("05/06/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2012"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1951") && vdtmDOB <= Convert.ToDateTime("05/07/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2012"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1951") && vdtmDOB <= Convert.ToDateTime("05/08/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2012"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1951") && vdtmDOB <= Convert.ToDateTime("05/09/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2013"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1951") && vdtmDOB <= Convert.ToDateTime("05/10/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2013"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1951") && vdtmDOB <= Convert.ToDateTime("05/11/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2013"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1951") && vdtmDOB <= Convert.ToDateTime("05/12/1951"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2013"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1951") && vdtmDOB <= Convert.ToDateTime("05/01/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2013"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1952") && vdtmDOB <= Convert.ToDateTime("05/02/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2013"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1952") && vdtmDOB <= Convert.ToDateTime("05/03/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2014"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1952") && vdtmDOB <= Convert.ToDateTime("05/04/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2014"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1952") && vdtmDOB <= Convert.ToDateTime("05/05/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2014"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1952") && vdtmDOB <= Convert.ToDateTime("05/06/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2014"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1952") && vdtmDOB <= Convert.ToDateTime("05/07/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2014"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1952") && vdtmDOB <= Convert.ToDateTime("05/08/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2014"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1952") && vdtmDOB <= Convert.ToDateTime("05/09/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2015"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1952") && vdtmDOB <= Convert.ToDateTime("05/10/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2015"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1952") && vdtmDOB <= Convert.ToDateTime("05/11/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2015"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1952") && vdtmDOB <= Convert.ToDateTime("05/12/1952"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2015"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1952") && vdtmDOB <= Convert.ToDateTime("05/01/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2015"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1953") && vdtmDOB <= Convert.ToDateTime("05/02/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2015"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1953") && vdtmDOB <= Convert.ToDateTime("05/03/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2016"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1953") && vdtmDOB <= Convert.ToDateTime("05/04/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2016"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1953") && vdtmDOB <= Convert.ToDateTime("05/05/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2016"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1953") && vdtmDOB <= Convert.ToDateTime("05/06/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2016"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1953") && vdtmDOB <= Convert.ToDateTime("05/07/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2017"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1953") && vdtmDOB <= Convert.ToDateTime("05/08/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2017"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1953") && vdtmDOB <= Convert.ToDateTime("05/09/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2017"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1953") && vdtmDOB <= Convert.ToDateTime("05/10/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2018"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1953") && vdtmDOB <= Convert.ToDateTime("05/11/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2018"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1953") && vdtmDOB <= Convert.ToDateTime("05/12/1953"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2018"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB <= Convert.ToDateTime("05/01/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1954") && vdtmDOB <= Convert.ToDateTime("05/02/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1954") && vdtmDOB <= Convert.ToDateTime("05/03/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1954") && vdtmDOB <= Convert.ToDateTime("05/04/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1954") && vdtmDOB <= Convert.ToDateTime("05/05/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1954") && vdtmDOB <= Convert.ToDateTime("05/06/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1954") && vdtmDOB <= Convert.ToDateTime("05/07/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1954") && vdtmDOB <= Convert.ToDateTime("05/08/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1954") && vdtmDOB <= Convert.ToDateTime("05/09/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1954") && vdtmDOB <= Convert.ToDateTime("05/10/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2020"));
                        }
                        else
                        {
                            // Female birth dates after the last band get a flat 68.
                            intRetirementAge = 68;
                        }
                    }
                }
                else
                {
                    clsDate bllDate = new clsDate();
                    // Male birth dates before the first band get a flat 65. Dates from that band
                    // up to the outer upper literal use the table below, and anything later gets
                    // 68.
                    if (vdtmDOB < Convert.ToDateTime("06/12/1953"))
                    {
                        // A flat 65 before the first male band, with no 365-day calculation.
                        intRetirementAge = 65;
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB < Convert.ToDateTime("05/04/1968"))
                    {
                        // These male bands use the same dates and targets as the tail of the
                        // female table.
                        if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB <= Convert.ToDateTime("05/01/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1954") && vdtmDOB <= Convert.ToDateTime("05/02/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1954") && vdtmDOB <= Convert.ToDateTime("05/03/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1954") && vdtmDOB <= Convert.ToDateTime("05/04/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1954") && vdtmDOB <= Convert.ToDateTime("05/05/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1954") && vdtmDOB <= Convert.ToDateTime("05/06/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1954") && vdtmDOB <= Convert.ToDateTime("05/07/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1954") && vdtmDOB <= Convert.ToDateTime("05/08/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1954") && vdtmDOB <= Convert.ToDateTime("05/09/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1954") && vdtmDOB <= Convert.ToDateTime("05/10/1954"))
                        {
                            intRetirementAge = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2020"));
                        }
                        else
                        {
                            // Male dates between the last band and the outer upper limit also get
                            // 68, the same as dates beyond it.
                            intRetirementAge = 68;
                        }
                    }
                    else
                    {
                        intRetirementAge = 68;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return intRetirementAge;
        }

        /// <summary>
        /// Counts whole 365-day blocks, truncated: 3650 days gives 10 and 3649 gives 9. A target
        /// before the start gives zero or a negative result. Leap days are not removed, so over
        /// long spans the count can reach a year a few days before the calendar anniversary.
        /// </summary>
        private int GetYearsBetweenDates(DateTime vdtmFrom, DateTime vdtmTo)
        {
            return ((vdtmTo - vdtmFrom).Days / 365);
        }

        /// <summary>
        /// Takes a pk employee and returns the forename and surname
        /// </summary>
        /// <param name="vintPKEmployee">pk Employee</param>
        /// <param name="rstrForenames">forename</param>
        /// <param name="rstrSurname">surname</param>
        /// <returns></returns>
        public Boolean GetEmployeeName(Int32 vintPKEmployee, ref String rstrForenames, ref String rstrSurname)
        {
            // Looks the row up through a separate clsEmployee instance. On a false lookup the ref
            // names keep the caller's values and false is returned; a true lookup with no rows
            // would throw at the indexer.
            Boolean blnRtn = true;

            clsEmployee bllEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee;


            try
            {
                if (bllEmployee.GetEmployeeRow(vintPKEmployee, ref dtEmployee))
                {
                    drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];

                    rstrForenames = drEmployee.strForenames;
                    rstrSurname = drEmployee.strSurname;
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// Takes employee date of birth and returns whether retired or not
        /// </summary>
        /// <param name="vdtmDOB">DOB</param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeRetired(DateTime vdtmDOB, DateTime vdtmPayDate, Boolean vblnFemale)
        {
            // Starts as true, but every path assigns a value.
            Boolean blnRetired = true;

            try
            {
                // Female: a birth before the first band is retired whatever the pay date. Inside a
                // band, the pay date must be on or after the band's date; a band match with an
                // earlier pay date fails every later test on the birth date and ends false.
                if (vblnFemale)
                {
                    if (vdtmDOB < Convert.ToDateTime("06/04/1950"))
                    {
                        // Birth before the first female band counts as retired, whatever the pay
                        // date.
                        blnRetired = true;
                    }
                    else
                    {
                        // Example: a birth inside this first band with a pay date one day before
                        // the band's date fails here, fails the other bands on the birth date, and
                        // ends false.
                        if (vdtmDOB >= Convert.ToDateTime("06/04/1950") && vdtmDOB <= Convert.ToDateTime("05/05/1950") && vdtmPayDate >= Convert.ToDateTime("06/05/2010"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1950") && vdtmDOB <= Convert.ToDateTime("05/06/1950") && vdtmPayDate >= Convert.ToDateTime("06/07/2010"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1950") && vdtmDOB <= Convert.ToDateTime("05/07/1950") && vdtmPayDate >= Convert.ToDateTime("06/09/2010"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1950") && vdtmDOB <= Convert.ToDateTime("05/08/1950") && vdtmPayDate >= Convert.ToDateTime("06/11/2010"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1950") && vdtmDOB <= Convert.ToDateTime("05/09/1950") && vdtmPayDate >= Convert.ToDateTime("06/01/2011"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1950") && vdtmDOB <= Convert.ToDateTime("05/10/1950") && vdtmPayDate >= Convert.ToDateTime("06/03/2011"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1950") && vdtmDOB <= Convert.ToDateTime("05/11/1950") && vdtmPayDate >= Convert.ToDateTime("06/05/2011"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1950") && vdtmDOB <= Convert.ToDateTime("05/12/1950") && vdtmPayDate >= Convert.ToDateTime("06/07/2011"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1950") && vdtmDOB <= Convert.ToDateTime("05/01/1951") && vdtmPayDate >= Convert.ToDateTime("06/09/2011"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1951") && vdtmDOB <= Convert.ToDateTime("05/02/1951") && vdtmPayDate >= Convert.ToDateTime("06/11/2011"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1951") && vdtmDOB <= Convert.ToDateTime("05/03/1951") && vdtmPayDate >= Convert.ToDateTime("06/01/2012"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1951") && vdtmDOB <= Convert.ToDateTime("05/04/1951") && vdtmPayDate >= Convert.ToDateTime("06/03/2012"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1951") && vdtmDOB <= Convert.ToDateTime("05/05/1951") && vdtmPayDate >= Convert.ToDateTime("06/05/2012"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1951") && vdtmDOB <= Convert.ToDateTime("05/06/1951") && vdtmPayDate >= Convert.ToDateTime("06/07/2012"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1951") && vdtmDOB <= Convert.ToDateTime("05/07/1951") && vdtmPayDate >= Convert.ToDateTime("06/09/2012"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1951") && vdtmDOB <= Convert.ToDateTime("05/08/1951") && vdtmPayDate >= Convert.ToDateTime("06/11/2012"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1951") && vdtmDOB <= Convert.ToDateTime("05/09/1951") && vdtmPayDate >= Convert.ToDateTime("06/01/2013"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1951") && vdtmDOB <= Convert.ToDateTime("05/10/1951") && vdtmPayDate >= Convert.ToDateTime("06/03/2013"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1951") && vdtmDOB <= Convert.ToDateTime("05/11/1951") && vdtmPayDate >= Convert.ToDateTime("06/05/2013"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1951") && vdtmDOB <= Convert.ToDateTime("05/12/1951") && vdtmPayDate >= Convert.ToDateTime("06/07/2013"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1951") && vdtmDOB <= Convert.ToDateTime("05/01/1952") && vdtmPayDate >= Convert.ToDateTime("06/09/2013"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1952") && vdtmDOB <= Convert.ToDateTime("05/02/1952") && vdtmPayDate >= Convert.ToDateTime("06/11/2013"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1952") && vdtmDOB <= Convert.ToDateTime("05/03/1952") && vdtmPayDate >= Convert.ToDateTime("06/01/2014"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1952") && vdtmDOB <= Convert.ToDateTime("05/04/1952") && vdtmPayDate >= Convert.ToDateTime("06/03/2014"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1952") && vdtmDOB <= Convert.ToDateTime("05/05/1952") && vdtmPayDate >= Convert.ToDateTime("06/05/2014"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1952") && vdtmDOB <= Convert.ToDateTime("05/06/1952") && vdtmPayDate >= Convert.ToDateTime("06/07/2014"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1952") && vdtmDOB <= Convert.ToDateTime("05/07/1952") && vdtmPayDate >= Convert.ToDateTime("06/09/2014"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1952") && vdtmDOB <= Convert.ToDateTime("05/08/1952") && vdtmPayDate >= Convert.ToDateTime("06/11/2014"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1952") && vdtmDOB <= Convert.ToDateTime("05/09/1952") && vdtmPayDate >= Convert.ToDateTime("06/01/2015"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1952") && vdtmDOB <= Convert.ToDateTime("05/10/1952") && vdtmPayDate >= Convert.ToDateTime("06/03/2015"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1952") && vdtmDOB <= Convert.ToDateTime("05/11/1952") && vdtmPayDate >= Convert.ToDateTime("06/05/2015"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1952") && vdtmDOB <= Convert.ToDateTime("05/12/1952") && vdtmPayDate >= Convert.ToDateTime("06/07/2015"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1952") && vdtmDOB <= Convert.ToDateTime("05/01/1953") && vdtmPayDate >= Convert.ToDateTime("06/09/2015"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1953") && vdtmDOB <= Convert.ToDateTime("05/02/1953") && vdtmPayDate >= Convert.ToDateTime("06/11/2015"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1953") && vdtmDOB <= Convert.ToDateTime("05/03/1953") && vdtmPayDate >= Convert.ToDateTime("06/01/2016"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1953") && vdtmDOB <= Convert.ToDateTime("05/04/1953") && vdtmPayDate >= Convert.ToDateTime("06/03/2016"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1953") && vdtmDOB <= Convert.ToDateTime("05/05/1953") && vdtmPayDate >= Convert.ToDateTime("06/07/2016"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1953") && vdtmDOB <= Convert.ToDateTime("05/06/1953") && vdtmPayDate >= Convert.ToDateTime("06/11/2016"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1953") && vdtmDOB <= Convert.ToDateTime("05/07/1953") && vdtmPayDate >= Convert.ToDateTime("06/03/2017"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1953") && vdtmDOB <= Convert.ToDateTime("05/08/1953") && vdtmPayDate >= Convert.ToDateTime("06/07/2017"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1953") && vdtmDOB <= Convert.ToDateTime("05/09/1953") && vdtmPayDate >= Convert.ToDateTime("06/11/2017"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1953") && vdtmDOB <= Convert.ToDateTime("05/10/1953") && vdtmPayDate >= Convert.ToDateTime("06/03/2018"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/10/1953") && vdtmDOB <= Convert.ToDateTime("05/11/1953") && vdtmPayDate >= Convert.ToDateTime("06/07/2018"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/11/1953") && vdtmDOB <= Convert.ToDateTime("05/12/1953") && vdtmPayDate >= Convert.ToDateTime("06/11/2018"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB <= Convert.ToDateTime("05/01/1954") && vdtmPayDate >= Convert.ToDateTime("06/03/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1954") && vdtmDOB <= Convert.ToDateTime("05/02/1954") && vdtmPayDate >= Convert.ToDateTime("06/05/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1954") && vdtmDOB <= Convert.ToDateTime("05/03/1954") && vdtmPayDate >= Convert.ToDateTime("06/07/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1954") && vdtmDOB <= Convert.ToDateTime("05/04/1954") && vdtmPayDate >= Convert.ToDateTime("06/09/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1954") && vdtmDOB <= Convert.ToDateTime("05/05/1954") && vdtmPayDate >= Convert.ToDateTime("06/11/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1954") && vdtmDOB <= Convert.ToDateTime("05/06/1954") && vdtmPayDate >= Convert.ToDateTime("06/01/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1954") && vdtmDOB <= Convert.ToDateTime("05/07/1954") && vdtmPayDate >= Convert.ToDateTime("06/03/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1954") && vdtmDOB <= Convert.ToDateTime("05/08/1954") && vdtmPayDate >= Convert.ToDateTime("06/05/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1954") && vdtmDOB <= Convert.ToDateTime("05/09/1954") && vdtmPayDate >= Convert.ToDateTime("06/07/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1954") && vdtmDOB <= Convert.ToDateTime("05/10/1954") && vdtmPayDate >= Convert.ToDateTime("06/09/2020"))
                        {
                            blnRetired = true;
                        }
                        else
                        {
                            // No pair of band and pay date matched, including births after the
                            // last band.
                            blnRetired = false;
                        }
                    }
                }
                else
                {
                    // Male: a birth before the first band uses a 65th-anniversary test instead of
                    // a fixed date.
                    clsDate bllDate = new clsDate();

                    if (vdtmDOB < Convert.ToDateTime("06/12/1953"))
                    {
                        // When IsLeapDay reports true, the birth date is moved one day later
                        // before 65 years are added. AddYears on a 29 February date gives 28
                        // February in a non-leap target year.
                        if (bllDate.IsLeapDay(vdtmDOB))
                        {
                            vdtmDOB = vdtmDOB.AddDays(1);
                        }
                        // Retired only strictly after the 65th anniversary: a pay date on the
                        // anniversary itself is not retired, and the next day is.
                        if (vdtmPayDate <= vdtmDOB.AddYears(65))
                        {
                            blnRetired = false;
                        }
                        else
                        {
                            blnRetired = true;
                        }


                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB < Convert.ToDateTime("05/04/1968"))
                    {
                        // Male bands mirror the female tail: a pay date on or after the band's
                        // date means retired.
                        if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB <= Convert.ToDateTime("05/01/1954") && vdtmPayDate >= Convert.ToDateTime("06/03/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1954") && vdtmDOB <= Convert.ToDateTime("05/02/1954") && vdtmPayDate >= Convert.ToDateTime("06/05/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1954") && vdtmDOB <= Convert.ToDateTime("05/03/1954") && vdtmPayDate >= Convert.ToDateTime("06/07/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1954") && vdtmDOB <= Convert.ToDateTime("05/04/1954") && vdtmPayDate >= Convert.ToDateTime("06/09/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1954") && vdtmDOB <= Convert.ToDateTime("05/05/1954") && vdtmPayDate >= Convert.ToDateTime("06/11/2019"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1954") && vdtmDOB <= Convert.ToDateTime("05/06/1954") && vdtmPayDate >= Convert.ToDateTime("06/01/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1954") && vdtmDOB <= Convert.ToDateTime("05/07/1954") && vdtmPayDate >= Convert.ToDateTime("06/03/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1954") && vdtmDOB <= Convert.ToDateTime("05/08/1954") && vdtmPayDate >= Convert.ToDateTime("06/05/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1954") && vdtmDOB <= Convert.ToDateTime("05/09/1954") && vdtmPayDate >= Convert.ToDateTime("06/07/2020"))
                        {
                            blnRetired = true;
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1954") && vdtmDOB <= Convert.ToDateTime("05/10/1954") && vdtmPayDate >= Convert.ToDateTime("06/09/2020"))
                        {
                            blnRetired = true;
                        }
                        else
                        {
                            blnRetired = false;
                        }
                    }
                    else
                    {
                        // Births on or after the outer upper literal are never retired here, while
                        // GetRetirementAge gives them 68.
                        blnRetired = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }


            return blnRetired;
        }


        /// <summary>
        /// Takes employee fk payroll status and returns whether leaver or not
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeLeaver(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Exact, case-sensitive text match against the status lookup. An empty status from a
            // missing lookup row reads as not a leaver.
            if ("Left" == GetEmployeePayrollStatus(vdrEmployee))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Takes employee fk payroll status and returns whether leaver or not
        /// </summary>
        /// <param name="vintFKLUPayrollStatus"></param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeLeaver(Int32 vintFKLUPayrollStatus)
        {
            // Key-based variant. A status key with no lookup row throws instead of returning
            // false.
            if ("Left" == GetEmployeePayrollStatus(vintFKLUPayrollStatus))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Takes employee fk payroll status and returns whether deceased or not
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeDead(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Same pattern as the leaver test, with the text "Deceased".
            if ("Deceased" == GetEmployeePayrollStatus(vdrEmployee))
            {
                return true;
            }
            else
            {

                return false;
            }
        }

        /// <summary>
        /// Takes employee fk payroll status and returns whether deceased or not
        /// </summary>
        /// <param name="vintFKLUPayrollStatus"></param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeDead(Int32 vintFKLUPayrollStatus)
        {
            // Throws for an unknown key, as the key-based leaver test does.
            if ("Deceased" == GetEmployeePayrollStatus(vintFKLUPayrollStatus))
            {
                return true;
            }
            else
            {

                return false;
            }
        }

        /// <summary>
        /// Takes employee pk pay frequency and returns whether applicable to tax period increments
        /// </summary>
        /// <param name="vdrEmployee">dstEmployee.tblEmployee row</param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeePaidInXWeekIncrements(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            String strPayFrequency = "";

            clsLUPayFrequency bllLUPayFrequency = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            try
            {
                // Every call reloads the whole pay-frequency lookup, so a loop over employees
                // repeats the read for each one.
                bllLUPayFrequency.GetLUPayFrequencyRows(ref dtLUPayFrequency);

                // The employee's key must match a lookup row. Otherwise FirstOrDefault returns
                // null, reading strPayFrequency throws NullReferenceException, and that exception
                // is rethrown.
                strPayFrequency = dtLUPayFrequency.FirstOrDefault(p => p.lngPKLUPayFrequency
                                            == vdrEmployee.lngFKLUPayFrequency).strPayFrequency;

                // Only these three texts, compared exactly and case-sensitively, count as
                // week-based. GetDerivedAnnualSalary multiplies by 52 for each of them.
                if (strPayFrequency == "Weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "2-weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "4-weekly")
                {
                    return true;
                }
                else
                {
                    // Any other text returns false.
                    return false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Key-based variant used by the loose-value salary overload, with the same reload and
        /// exact-text rules.
        /// </summary>
        public Boolean IsEmployeePaidInXWeekIncrements(Int32 vintFKLUPayFrequency)
        {
            String strPayFrequency = "";

            clsLUPayFrequency bllLUPayFrequency = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            try
            {
                bllLUPayFrequency.GetLUPayFrequencyRows(ref dtLUPayFrequency);

                strPayFrequency = dtLUPayFrequency.FirstOrDefault(p => p.lngPKLUPayFrequency
                                            == vintFKLUPayFrequency).strPayFrequency;

                if (strPayFrequency == "Weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "2-weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "4-weekly")
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Takes employee row and returns whether salaried
        /// </summary>
        /// <param name="vdrEmployee">dstEmployee.tblEmployee row</param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeSalaried(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Returns blnSalaried as stored.
            if (vdrEmployee.blnSalaried)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public Boolean IsEmployeeOverseasNational(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Overseas means a foreign country that is not blank together with a blank postcode,
            // both judged after trimming; a country of only spaces counts as blank.
            if (vdrEmployee.strForeignCountry.Trim().Length > 0 && vdrEmployee.strPostcode.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public Boolean IsEmployeeOverseasNational(String vstrForeignCountry, String vstrPostcode)
        {
            // String overload with the same test. A null argument throws on Trim.
            if (vstrForeignCountry.Trim().Length > 0 && vstrPostcode.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public Boolean IsEmployeeOverseasNationalAwaitingNINumber(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Awaiting an NI number means a foreign country that is not blank together with a
            // blank NI number; the postcode is not considered.
            if (vdrEmployee.strForeignCountry.Trim().Length > 0 && vdrEmployee.strNINumber.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public Boolean IsEmployeeOverseasNationalAwaitingNINumber(String vstrForeignCountry, String vstrNINumber)
        {
            if (vstrForeignCountry.Trim().Length > 0 && vstrNINumber.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Takes employee pk marital status and returns whether applicable 
        /// </summary>
        /// <param name="vdrEmployee">dstEmployee.tblEmployee row</param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeMarried(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // Only the value 1 reads as married. Every other value, including the 0 written by
            // SetRowDefaults, gives false.
            if (vdrEmployee.lngMaritalStatus == 1)
            {
                return true;
            }
            else
            {
                return false;
            }
        }


        /// <summary>
        /// Takes employee pk marital status and returns whether applicable 
        /// </summary>
        /// <param name="vintMaritalStatus"></param>
        /// <returns>True or false</returns>
        public Boolean IsEmployeeMarried(Int32 vintMaritalStatus)
        {
            if (vintMaritalStatus == 1)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public Boolean IsEmployeeEnrolledInAutoEnrolmentScheme(Int32 vintPKEmployee)
        {
            // The employee's most recent history entry decides, through
            // IsEnrolledInAutoEnrolmentPensionScheme. No entry at all gives false, and with no try
            // block, exceptions propagate directly.
            Boolean blnReturn = true;

            clsAutoEnrolHistory bllAutoEnrolHistory = new clsAutoEnrolHistory();

            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            // Uses the ref-only overload of the history lookup; GetPostponementType also passes a
            // table.
            if (bllAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(vintPKEmployee, ref drAutoEnrolHistory))
            {
                blnReturn = bllAutoEnrolHistory.IsEnrolledInAutoEnrolmentPensionScheme(drAutoEnrolHistory);
            }
            else
            {
                blnReturn = false;
            }

            return blnReturn;

        }

        /// <summary>
        /// Counts employees based on an enum
        /// </summary>
        /// <param name="vdtEmployee"></param>
        /// <param name="venmEmployeeType"></param>
        /// <returns></returns>
        public int EmployeeCount(dstEmployee.tblEmployeeDataTable vdtEmployee, DraleRix.Payroll.Enums.EmployeeType venmEmployeeType)
        {
            // Example: 10 rows of which 3 have blnSubcontractor set give 10 for All, 3 for
            // Subcontractor and 7 for PayrollEmployee. Any other enum value counts all rows.
            int intCount = 0;

            try
            {
                switch (venmEmployeeType)
                {
                    case DraleRix.Payroll.Enums.EmployeeType.All:
                        intCount = vdtEmployee.Count;
                        break;
                    case DraleRix.Payroll.Enums.EmployeeType.Subcontractor:
                        // Where tests the flag directly, and Count enumerates every row.
                        intCount = vdtEmployee.Where(e => e.blnSubcontractor == true).Count();
                        break;
                    case DraleRix.Payroll.Enums.EmployeeType.PayrollEmployee:
                        intCount = vdtEmployee.Where(e => e.blnSubcontractor == false).Count();
                        break;
                    default:
                        intCount = vdtEmployee.Count;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return intCount;
        }



        /// <summary>
        /// Executes monthly update of ej postponment end date
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="vintMonthsToAdd"></param>
        public Boolean ExecuteUpdateMonthlyEJPostponementDate(Int32 vlngFKCompany, Int32 vintMonthsToAdd, ref Int32 rintRecordsUpdated)
        {
            // Passes the company key and months-to-add value to one DAL update. The number of rows
            // changed comes back through rintRecordsUpdated.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.UpdateMonthlyEJPostponementDate(vlngFKCompany, vintMonthsToAdd, ref rintRecordsUpdated);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Executes weekly update of ej postponment end date
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="vintWeeksToAdd"></param>
        public Boolean ExecuteUpdateWeeklyEJPostponementDate(Int32 vlngFKCompany, Int32 vlngFKLUPayFrequency, Int32 vintWeeksToAdd, ref Int32 rintRecordsUpdated)
        {
            // Weekly counterpart, also limited by the pay-frequency key. The weeks value is passed
            // on as given.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.UpdateWeeklyEJPostponementDate(vlngFKCompany, vlngFKLUPayFrequency, vintWeeksToAdd, ref rintRecordsUpdated);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Executes update of Active AE Pension status for passed employee
        /// </summary>
        /// <param name="vlngPKEmployee"></param>
        public Boolean ExecuteUpdateActiveAEPensionForEmployee(Int32 vlngPKEmployee, ref Int32 rintRecordsUpdated)
        {
            // Single-employee DAL update. rintRecordsUpdated reports how many rows it changed.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.UpdateActiveAEPensionForEmployee(vlngPKEmployee, ref rintRecordsUpdated);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }


        /// <summary>
        /// Links the employee's pay records to the portal key, which is passed as Int64 while the
        /// local key is Int32.
        /// </summary>
        public Boolean SetPayRecordsWithPortalFKEmployeeForEmployee(Int32 vlngFKEmployee, Int64 vlngWFKEmployee, ref Int32 rintRecordsUpdated)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.UpdatePayRecordsWithPortalFKEmployeeForEmployee(vlngFKEmployee, vlngWFKEmployee, ref rintRecordsUpdated);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;

        }


        /// <summary>
        /// Returns count of AE Active Employees
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="rintCountEmployees"></param>
        /// <returns></returns>
        public Boolean GetCountOfAEActiveEmployees(Int32 vlngFKCompany, ref Int32 rintCountEmployees)
        {
            // Starts as false, so the result is whatever the DAL returns. The count arrives
            // through the ref argument.
            clsDALEmployee dalEmployee = new clsDALEmployee();

            Boolean blnRtn = false;
            try
            {
                blnRtn = dalEmployee.SelectCountOfAEActiveEmployees(vlngFKCompany, ref rintCountEmployees);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRtn;
        }



        /// <summary>
        /// Returns employees with ej postponement date on Company passed
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetEmployeesWithEJPostponementDate(Int32 vlngFKCompany, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Company-scoped DAL select. The caller's table receives the rows.
            clsDALEmployee dalEmployee = new clsDALEmployee();

            Boolean blnRtn = false;
            try
            {
                blnRtn = dalEmployee.SelectEmployeesWithEJPostponementDate(vlngFKCompany, ref rdtEmployee);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns employees with pension sync workaround pension for snychronisation with Pension Provider.
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetEmployeesWithPensionSyncWorkAroundPension(Int32 vlngFKCompany, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Same shape as the previous select, for the pension sync workaround query.
            clsDALEmployee dalEmployee = new clsDALEmployee();

            Boolean blnRtn = false;
            try
            {
                blnRtn = dalEmployee.SelectEmployeesWithPensionSyncWorkAroundPension(vlngFKCompany, ref rdtEmployee);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns the start and end dates of the last pay period of the employee,
        /// or the tax year start where the employee has not been paid
        /// </summary>
        /// <param name="vlngPKEmployee"></param>
        /// <param name="rdtmStartDate"></param>
        /// <param name="rdtmEndDate"></param>
        /// <returns></returns>
        public Boolean GetStartAndEndPeriodOfLastPeriodByEmployee(Int32 vlngPKEmployee,
            ref DateTime rdtmStartDate,
            ref DateTime rdtmEndDate)
        {
            // Always returns true. An unknown employee leaves both ref dates as passed; a last
            // period number above zero resolves the company's pay period bounds for that number;
            // zero or below sets both dates to the tax year start.
            clsDALEmployee dalEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();

            clsEmployee bllEmployee = new clsEmployee();

            Int32 intWM = 0;

            clsPay bllPay = new clsPay();

            clsLUPayFrequency bllLUPayFrequency = new clsLUPayFrequency();

            String strFrequency = "";

            Boolean blnReturn = true;

            try
            {
                if (bllEmployee.GetEmployeeRow(vlngPKEmployee, ref dtEmployee))
                {                
                    // lngLastPayWM supplies the period number that is looked up.
                    intWM = dtEmployee[0].lngLastPayWM;

                    if (intWM > 0)
                    {
                        // The period lookup needs the frequency description. If the description
                        // cannot be found, the dates stay as passed, and the pay-period call's own
                        // Boolean is ignored.
                        if (bllLUPayFrequency.GetDescriptionFromPK(ref strFrequency, dtEmployee[0].lngFKLUPayFrequency))
                        {
                            bllPay.GetStartAndEndOfPayPeriod(dtEmployee[0].lngFKCompany, intWM, strFrequency,
                                ref rdtmStartDate,
                                ref rdtmEndDate);
                        }
                    }
                    else
                    {
                        // Employees never paid get a zero-length range at the tax year start.
                        rdtmStartDate = clsConstTaxYear.dtmTaxYearStart;
                        rdtmEndDate = clsConstTaxYear.dtmTaxYearStart;
                    }
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Returns employees count from other employees on a company for the given PayFrequency
        /// </summary>
        /// <param name="vintFKLUPayFrequency"></param>
        /// <param name="vintFKCompany"></param>
        /// <param name="rintCountEmployees"></param>
        /// <returns></returns>
        public Boolean GetCountOfEmployeesByPayFrequencyAndCompany(Int32 vintFKLUPayFrequency, Int32 vintFKCompany, ref Int32 rintCountEmployees)
        {
            // The DAL method takes the company first, so the arguments are swapped relative to
            // this method's signature.
            clsDALEmployee dalEmployee = new clsDALEmployee();

            Boolean blnRtn = false;
            try
            {
                blnRtn = dalEmployee.SelectCountOfEmployeesByPayFrequencyAndCompany(vintFKCompany, vintFKLUPayFrequency, ref rintCountEmployees);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns employees with p60 from company, workin gin conjunction to division and department and wrt location
        /// were fk greater zero
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="vlngFKDivision"></param>
        /// <param name="vlngFKDepartment"></param>
        /// <param name="vlngFKLocation"></param>
        /// <param name="rdtEmployeesForEmailP60ByCompany"></param>
        /// <returns></returns>
        public Boolean GetEmployeesForEmailP60ByCompany(Int32 vlngFKCompany, Int32 vlngFKDivision, Int32 vlngFKDepartment, Int32 vlngFKLocation, Int32 vlngFKEmployee,
            Boolean vblnAlreadySent,
            ref dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable rdtEmployeesForEmailP60ByCompany)
        {
            // Each positive filter adds its matching rows to the caller's table, so the filters
            // combine as a union: division 5 plus location 2 returns employees in either.
            clsDALEmployee dalEmployee = new clsDALEmployee();

            Boolean blnRtn = false;

            System.Data.DataTable dtMergedEmployee = new System.Data.DataTable();

            dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable dtEmployeesForEmailP60ByCompany = new dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable();

            try
            {
                // The full company list for the sent flag is fetched once, and each filter then
                // works in memory.
                blnRtn = dalEmployee.SelectEmployeesForEmailP60ByCompany(vlngFKCompany, vblnAlreadySent, ref dtEmployeesForEmailP60ByCompany);

                if (vlngFKDivision > 0)
                {
                    // The Count check is needed because CopyToDataTable throws
                    // InvalidOperationException on an empty sequence.
                    if (dtEmployeesForEmailP60ByCompany.Where(a => a.lngFKDivision == vlngFKDivision).Count() > 0)
                    {
                        dtMergedEmployee = dtEmployeesForEmailP60ByCompany.Where(a => a.lngFKDivision == vlngFKDivision).CopyToDataTable();
                        // DataTable.Merge matches incoming rows to existing ones by primary key
                        // when the target table has one. Without a key, an employee matching two
                        // filters is added twice.
                        rdtEmployeesForEmailP60ByCompany.Merge(dtMergedEmployee);
                    }
                }

                if (vlngFKDepartment > 0)
                {
                    // The department filter adds its rows the same way, independently of the
                    // division filter.
                    if (dtEmployeesForEmailP60ByCompany.Where(a => a.lngFKDepartment == vlngFKDepartment).Count() > 0)
                    {
                        dtMergedEmployee = dtEmployeesForEmailP60ByCompany.Where(a => a.lngFKDepartment == vlngFKDepartment).CopyToDataTable();
                        rdtEmployeesForEmailP60ByCompany.Merge(dtMergedEmployee);
                    }
                }

                if (vlngFKLocation > 0)
                {
                    // The location filter adds its rows the same way.
                    if (dtEmployeesForEmailP60ByCompany.Where(a => a.lngFKLocation == vlngFKLocation).Count() > 0)
                    {
                        dtMergedEmployee = dtEmployeesForEmailP60ByCompany.Where(a => a.lngFKLocation == vlngFKLocation).CopyToDataTable();
                        rdtEmployeesForEmailP60ByCompany.Merge(dtMergedEmployee);
                    }
                }

                if (vlngFKEmployee > 0)
                {
                    // The single-employee filter matches on the employee key and adds that row the
                    // same way.
                    if (dtEmployeesForEmailP60ByCompany.Where(a => a.lngPKEmployee == vlngFKEmployee).Count() > 0)
                    {
                        dtMergedEmployee = dtEmployeesForEmailP60ByCompany.Where(a => a.lngPKEmployee == vlngFKEmployee).CopyToDataTable();
                        rdtEmployeesForEmailP60ByCompany.Merge(dtMergedEmployee);
                    }
                }
                
                // The fallback applies only when no filter is positive and the caller's table came
                // in empty. A filtered search that finds nothing leaves the table empty.
                if (rdtEmployeesForEmailP60ByCompany.Rows.Count == 0 && vlngFKDivision <= 0 && vlngFKDepartment <= 0 && vlngFKLocation <= 0 && vlngFKEmployee <= 0)
                {
                    // Replaces the caller's table reference with the full set when no filter was
                    // given.
                    rdtEmployeesForEmailP60ByCompany = dtEmployeesForEmailP60ByCompany;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Executes update of 3 year my auto enrolment reenrolment status
        /// IMPORTANT: it is assumed that 3 year statuses will be restored after this and that the status of some
        /// cannot be retained after import
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <param name="vblnDBTransitionalPeriod"></param>
        public Boolean Set3YearReenromentStatusForEmployee(dstEmployee.tblEmployeeRow vdrEmployee, Boolean vblnDBTransitionalPeriod)
        {
            // Assigns one status in priority order, and the first match wins: AE category
            // AutoEnrol, then Optout, then the defined-benefit transitional flag, then prior
            // qualifying-scheme membership, otherwise NotArisen. The caller's row is changed in
            // place before it is saved.
            Boolean blnReturn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                if (vdrEmployee.lngAECategory == (int)EmployeeAECategory.AutoEnrol)
                {
                    vdrEmployee.lngenm3YearReenromentStatus = (int)Employee3YearReenrolmentStatus.ArisenRejected;
                }
                else if (vdrEmployee.lngAECategory == (int)EmployeeAECategory.Optout)
                {
                    vdrEmployee.lngenm3YearReenromentStatus = (int)Employee3YearReenrolmentStatus.NotArisen;
                }
                else if (vblnDBTransitionalPeriod)
                {
                    vdrEmployee.lngenm3YearReenromentStatus = (int)Employee3YearReenrolmentStatus.InDefinedBenefitTransitionalPeriod;
                }
                else if (vdrEmployee.blnEmpInQualifyingSchemePriorToStaging)
                {
                    // Among prior qualifying-scheme members, an active AE pension gives
                    // OptingOutNoReArise and an inactive one gives ArisenByPreviousScheme.
                    if (vdrEmployee.blnActiveAEPension == true)
                    {
                        vdrEmployee.lngenm3YearReenromentStatus = (int)Employee3YearReenrolmentStatus.OptingOutNoReArise;
                    }
                    else
                    {
                        vdrEmployee.lngenm3YearReenromentStatus = (int)Employee3YearReenrolmentStatus.ArisenByPreviousScheme;
                    }
                }
                else
                {
                    vdrEmployee.lngenm3YearReenromentStatus = (int)Employee3YearReenrolmentStatus.NotArisen;
                }

                // Writes through the DAL directly, so clsEmployeeValidate is not run, unlike this
                // class's UpdateRow.
                blnReturn = dalEmployee.UpdateRow(vdrEmployee);
            }
            catch (SqlException SQLex)
            {
                blnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;


        }



        /// <summary>
        /// Allows a new random password to be generated and emailed
        /// </summary>
        /// <param name="intPKEmployee"></param>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnEmail"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public Boolean GenerateStoreAndEmailPasswordForEmployee(Int32 intPKEmployee, Int32 intPKCompany, Boolean vblnEmail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Order matters: the new password is stored before any email is sent. A failed send
            // therefore still leaves the stored password changed, and no email goes out when the
            // save fails.
            Boolean blnReturn = true;

            String strNewPassword = "";

            clsEmployee bllEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee;

            Int32 intRowJustInserted = 0;

            try
            {
                // Eight characters from clsEncryption's generator.
                strNewPassword = clsEncryption.GenerateSimplePasword(8);

                if (bllEmployee.GetEmployeeRow(intPKEmployee, ref dtEmployee))
                {
                    drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];

                    drEmployee.strEmailPassword = strNewPassword;

                    // SaveRow chooses update for a positive key, so a stored employee goes through
                    // UpdateRow and its validation messages land in rlsBLLMessage.
                    blnReturn = bllEmployee.SaveRow(drEmployee, ref intRowJustInserted, ref rlsBLLMessage);


                    // The email needs both a successful save and vblnEmail; otherwise the new
                    // password is only stored.
                    if (blnReturn)
                    {
                        if (vblnEmail)
                        {
                            // The plain password is handed to the mail call, and the send's
                            // Boolean becomes the result.
                            blnReturn = clsEmail.SendReportPassword(intPKCompany, drEmployee.strEmailAddress, strNewPassword, ref rlsBLLMessage);
                        }
                    }
                }
                else
                {
                    blnReturn = false;
                    // A missing employee is reported as a Critical message as well as by a false
                    // result.
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to locate employee", clsEnum.enmMessageType.Critical));
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Returns HMRC Intermediary report
        /// </summary>
        /// <param name="vstrPKCompanies"></param>
        /// <param name="vdtmPayDateFrom"></param>
        /// <param name="vdtmPayDateTo"></param>
        /// <param name="rdtHMRCIntermediaryReport"></param>
        /// <returns></returns>
        public Boolean GetHMRCIntermediaryReport(String vstrPKCompanies,
            DateTime vdtmPayDateFrom,
            DateTime vdtmPayDateTo,
            ref dstxHMRCIntermediaryReport.spxSelectHMRCIntermediaryReportDataTable rdtHMRCIntermediaryReport)
        {
            // The company keys arrive as one string and are forwarded unchanged, together with the
            // pay-date range.
            clsDALEmployee dalEmployee = new clsDALEmployee();

            Boolean blnRtn = false;
            try
            {
                blnRtn = dalEmployee.SelectHMRCIntermediaryReport(vstrPKCompanies,
                    vdtmPayDateFrom,
                    vdtmPayDateTo,
                    ref rdtHMRCIntermediaryReport);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns Employee PK where WPK employee passed
        /// </summary>
        /// <param name="lngWPKEmployee"></param>
        /// <returns></returns>
        public static int GetEmployeePKFromWPK(int lngWPKEmployee)
        {
            // Returns 0 when the lookup reports false. When several employees share the key, only
            // the first row's key is used.
            Int32 lngEmployeePK = 0;

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();

            clsEmployee bllEmployee = new clsEmployee();

            try
            {
                // GetRowsByWPKEmployee's Boolean gates the read; a true result with no rows would
                // throw at the indexer.
                if (bllEmployee.GetRowsByWPKEmployee(lngWPKEmployee, ref dtEmployee))
                { 
                    lngEmployeePK = dtEmployee[0].lngPKEmployee;
                }

            }
            catch (SqlException SQLex)
            {
                throw SQLex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return lngEmployeePK;
        }


        #region unmatched codes

        /// <summary>
        /// Sets Employee row to default values
        /// </summary>
        /// <param name="rdrEmployee">dstEmployee.tblEmployee row</param>
        public Boolean SetRowDefaults(ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            // Resets nearly every column to an empty string, zero, false or the default date
            // constant. The primary key is left alone, so SaveRow on a reset row with a positive
            // key still updates rather than inserts.
            Boolean blnRtn = true;

            try
            {
                //FKs
                rdrEmployee.lngFKCompany = 0;
                rdrEmployee.lngFKBankAccount = 0;
                rdrEmployee.lngFKDivision = 0;
                rdrEmployee.lngFKDepartment = 0;
                rdrEmployee.lngFKLocation = 0;
                rdrEmployee.lngFKLUTitle = 0;
                rdrEmployee.lngFKLUNICode = 0;
                rdrEmployee.lngFKLUPayrollStatus = 0;
                rdrEmployee.lngFKLUPaymentMethod = 0;
                rdrEmployee.lngFKLUVPDBName = 0;

                // Flags and text fields are reset to false and empty strings.
                rdrEmployee.blnRecLock = false;
                rdrEmployee.blnQPayMode = false;
                rdrEmployee.strStaffNo = "";
                rdrEmployee.strCostCode = "";
                rdrEmployee.strSurname = "";
                rdrEmployee.strForenames = "";
                rdrEmployee.strSalutation = "";
                rdrEmployee.lngGender = 0;
                rdrEmployee.strEmailAddress = "";
                rdrEmployee.strAddress1 = "";
                rdrEmployee.strAddress2 = "";
                rdrEmployee.strAddress3 = "";
                rdrEmployee.strAddress4 = "";
                rdrEmployee.strPostcode = "";
                rdrEmployee.strPhoneNumber = "";
                rdrEmployee.lngMaritalStatus = 0;
                // Every date column receives the same default-column constant, not the 1800
                // literal returned by GetPostponementEndDate and GetDeferralDate.
                rdrEmployee.dtmDOB = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmJoinDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmLeaveDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnDirector = false;
                rdrEmployee.dtmDirectorDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnApplyDirectorNIRules = false;
                rdrEmployee.blnClearDirectorBFNI = false;
                rdrEmployee.strCurTaxCode = "";
                rdrEmployee.blnCumulativeTaxBasis = false;
                rdrEmployee.lngCalculationType = 0;
                rdrEmployee.strNINumber = "";
                rdrEmployee.blnNIHoliday = false;
                rdrEmployee.blnNICodeChanged = false;
                rdrEmployee.blnProRataFirstPayment = false;
                rdrEmployee.lngProRataCalculationType = 0;
                rdrEmployee.dblProRataDaysWorked = 0;
                rdrEmployee.dblPayRate = 0;
                rdrEmployee.blnSalaried = false;
                rdrEmployee.dtmPayDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dblStdHours = 0;
                rdrEmployee.blnPayOvertime = false;
                rdrEmployee.blnStudentLoan = false;
                rdrEmployee.lngCurTaxPeriodWM = 0;
                rdrEmployee.lngCurTaxAtWM = 0;
                rdrEmployee.lngLastPayWM = 0;
                rdrEmployee.lngLastTaxWM = 0;
                rdrEmployee.lngLastPayStatus = 0;
                rdrEmployee.blnSSPAllowed = false;
                rdrEmployee.dtmSSPStartDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.lngSSPQualifyingDays = 0;
                rdrEmployee.blnHolidayHours = false;
                rdrEmployee.dblHolsAllowance = 0;
                rdrEmployee.dblHolsTaken = 0;
                rdrEmployee.dblHolidayGPPer = 0;
                rdrEmployee.blnPensWks = false;
                rdrEmployee.dblP45GP = 0;
                rdrEmployee.dblP45Tax = 0;
                rdrEmployee.blnPaid = false;
                rdrEmployee.blnIR35 = false;
                rdrEmployee.strNotes = "";
                rdrEmployee.blnLocked = false;
                rdrEmployee.dtmLockedDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.strLockedBy = "";
                rdrEmployee.dtmCreationDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmModificationDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.lngStartPayWM = 0;
                rdrEmployee.dblSalary = 0;
                rdrEmployee.strIRPRNumber = "";
                rdrEmployee.lngNoWeeksSSP = 0;
                rdrEmployee.dtmLastPIWDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnHolCreditsChanged = false;
                rdrEmployee.blnHolDaysChanged = false;
                rdrEmployee.blnRecalcHolCredits = false;
                rdrEmployee.dblBFHolidayCreditsAccrued = 0;
                rdrEmployee.dblCFHolidayCreditsAccrued = 0;
                rdrEmployee.dblBFHolidayCreditsTaken = 0;
                rdrEmployee.dblCFHolidayCreditsTaken = 0;
                rdrEmployee.dblBFHolidayCreditsAdjustment = 0;
                rdrEmployee.dblCFHolidayCreditsAdjustment = 0;
                rdrEmployee.dtmStudentLoanStartDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                // The pay-frequency key is cleared here too. SetEmployeeForeignKeys replaces these
                // zero keys later, taking the pay-frequency one from the company row.
                rdrEmployee.lngFKLUPayFrequency = 0;
                rdrEmployee.lngCityEmployeeCode = 0;
                rdrEmployee.blnP14P60Printed = false;
                rdrEmployee.blnIRRemittancePrinted = false;
                rdrEmployee.blnP60Printed = false;
                rdrEmployee.strEmailPassword = "";
                rdrEmployee.lngPaymentType = 0;
                rdrEmployee.blnFurtherPaymentToBeMade = false;
                rdrEmployee.blnP38Sdeclaration = false;
                rdrEmployee.dtmP45EnteredDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.strP451CorrelationID = "";
                rdrEmployee.strP451Status = "";
                rdrEmployee.blnWNUDue = false;
                rdrEmployee.strWNUCorrelationID = "";
                rdrEmployee.strWNUStatus = "";
                rdrEmployee.blnUserDefinedFlag1 = false;
                rdrEmployee.blnUserDefinedFlag2 = false;
                rdrEmployee.blnUserDefinedFlag3 = false;
                rdrEmployee.blnUserDefinedFlag4 = false;
                rdrEmployee.blnUserDefinedFlag5 = false;
                rdrEmployee.strNewTaxCode = "";
                rdrEmployee.blnNewTaxCodeTaxBasis = false;
                rdrEmployee.dtmNewTaxCodeEffectiveDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmSLoanStopDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.strP451Error = "";
                rdrEmployee.strWNUError = "";
                rdrEmployee.strOldStaffNo = "";
                // Numeric identifiers such as the UTR columns are doubles, reset to 0.
                rdrEmployee.dblSubContractorUTR = 0;

                rdrEmployee.strTradingName = "";
                rdrEmployee.strCompanyRegistrationNumber = "";
                rdrEmployee.strSubcontractorVerificationNumber = "";
                rdrEmployee.lngTaxTreatment = 0;
                rdrEmployee.strCISCorrelationID = "";
                rdrEmployee.strCISStatus = "";
                rdrEmployee.strCISError = "";
                rdrEmployee.lngBusinessType = 0;
                rdrEmployee.dblPartnershipUTR = 0;
                rdrEmployee.strPartnershipName = "";
                rdrEmployee.blnP6Details = false;
                rdrEmployee.blnSubcontractor = false;

                rdrEmployee.strHRVerificatioNo = "";
                rdrEmployee.dtmP453Received = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmP46Received = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnSpouseBereaved = false;

                rdrEmployee.strP46PenCorrId = "";
                rdrEmployee.strP46PenStatus = "";
                rdrEmployee.strP46PenError = "";
                rdrEmployee.blnResetHolidayCredits = false;
                rdrEmployee.dtmTUPE = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.strPhoneNumber2 = "";
                rdrEmployee.blnApprentice = false;
                rdrEmployee.dtmEffectiveDateOfCurrentTaxCode = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnMigrationDone = false;
                rdrEmployee.strOldIRPRNo = "";
                rdrEmployee.strPassportNo = "";
                rdrEmployee.strForeignCountry = "";
                rdrEmployee.blnIrregularPayment = false;
                rdrEmployee.strNormalHoursWorked = "";
                rdrEmployee.blnFPSSubmitted = false;
                rdrEmployee.dtmLongTermSicknessenddate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmWorkerPostponeDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmJobholderOptOut = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmOptInEnrolment = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.strNVRCorrID = "";
                rdrEmployee.strNVRStatus = "";
                rdrEmployee.blnCasualWorker = false;
                rdrEmployee.lngAECategory = 0;
                rdrEmployee.lngFKLUPensionSchemeType = 0;
                rdrEmployee.blnExludedFromAE = false;
                rdrEmployee.blnEmpInQualifyingSchemePriorToStaging = false;
                rdrEmployee.dblEYUTaxablePay = 0;
                rdrEmployee.dtmAssessAfterOptIn = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnEJTriggeredDuringQualifyingPension = false;
                rdrEmployee.dtmEmpPostponementEndDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmDateEmpLastOptedOut = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmDateEmpCeasedContribs = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnAlreadyInQualifyingScheme = false;
                rdrEmployee.blnActiveAEPension = false;
                rdrEmployee.blnImpracticalToReportWork = false;
                rdrEmployee.strOptoutRef = "";
                rdrEmployee.blnOldPayrollIDUnknown = false;
                rdrEmployee.dtmEJPostponementDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.blnQualTransferToAE = false;
                rdrEmployee.blnPostponementLetterReceived = false;
                rdrEmployee.blnPensionProviderNotifiedLeaver = false;
                rdrEmployee.dtmContractualEnrolment = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.lngNOWPensionRecordType = 0;
                rdrEmployee.lngRetirementAge = 0;
                rdrEmployee.dtmAESchemeJoinDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmAEEmployeeEligibleDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dblQualifyingEarnings = 0;
                rdrEmployee.dtmCategorisationDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.strVATNumber = "";
                rdrEmployee.dtmDateSetToLeft = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.lngWPKEmployee = 0;
                rdrEmployee.dtmBFAlreadyPayingIntoAEScheme = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dtmBFAlreadyPayingIntoQualifyingScheme = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.dblAlreadyPaidEEPension = 0;
                rdrEmployee.dblAlreadyPaidERPension = 0;
                rdrEmployee.dblAlreadyPaidAVCPension = 0;
                rdrEmployee.lngenmPortalRowStatus = 0;
                rdrEmployee.dtmEnrolWorkersSubmissionSent = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.lngenmStudentLoanPlanType = 0;
                rdrEmployee.dtmApprenticeshipEndDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE_1800;
                rdrEmployee.lngenm3YearReenromentStatus = 0;

                // Portal-side keys are reset to 0.
                rdrEmployee.lngWFKCompany = 0;
                rdrEmployee.strAutoEnrolmentNotes = "";
                // With blnNoPostponement false, GetDeferralDate goes on to check the postponement
                // dates.
                rdrEmployee.blnNoPostponement = false;
                rdrEmployee.lngWFKPortalRegistration = 0;
                rdrEmployee.blnLeaverSubmittedToPensionSync = false;
                rdrEmployee.lngFKPensionSyncTransactionWhereLeaverSubmitted = 0;

            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // Only an exception stops the method early, and that is rethrown, so the method
            // returns true whenever it returns.
            return blnRtn;
        }

        /// <summary>
        /// Returns Employee row where PK passed
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetEmployeeRow(Int32 vintPK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Single-row select by key into the caller's table.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectRow(vintPK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee rows
        /// </summary>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetEmployeeRows(ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Loads every employee row, across all companies.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectRows(ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes a row where PK passed
        /// </summary>
        /// <param name="vintPK"></param>
        /// <returns></returns>
        public Boolean DeleteEmployeeRow(Int32 vintPK)
        {
            // Deletes by key through the DAL. No validation or related-row handling happens here.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes all rows
        /// </summary>
        /// <returns></returns>
        public Boolean DeleteEmployeeRows()
        {
            // Deletes every employee row through the DAL, with no filter.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        #endregion

        #region Insert-Update

        public Boolean InsertRow(dstEmployee.tblEmployeeRow vdrEmployee,
            ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs first and adds its messages to rlsBLLMessage. An invalid row returns
            // false without touching the database, and rintPKRowJustInserted is set only by the
            // DAL insert.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            clsEmployeeValidate bllEmployeeValidate = new clsEmployeeValidate();

            try
            {
                if (bllEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnRtn = dalEmployee.InsertRow(vdrEmployee, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        public Boolean InsertRow(dstEmployee.tblEmployeeRow vdrEmployee,
            ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // The connection and transaction are handed to the DAL so the insert runs inside the
            // caller's transaction. Nothing here commits or rolls back.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            clsEmployeeValidate bllEmployeeValidate = new clsEmployeeValidate();

            try
            {
                if (bllEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnRtn = dalEmployee.InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Updates a row where PK is a positive integer
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <returns></returns>
        public Boolean UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validates, then updates. The update does not report a key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            clsEmployeeValidate bllEmployeeValidate = new clsEmployeeValidate();

            try
            {
                if (bllEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnRtn = dalEmployee.UpdateRow(vdrEmployee);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Updates a row where PK is a positive integer
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <returns></returns>
        public Boolean UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Transactional update that uses the caller's connection and transaction after the
            // same validation.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            clsEmployeeValidate bllEmployeeValidate = new clsEmployeeValidate();

            try
            {
                if (bllEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnRtn = dalEmployee.UpdateRow(vdrEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Saves a row
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public Boolean SaveRow(dstEmployee.tblEmployeeRow vdrEmployee,
            ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // A key above zero means update; anything else means insert. Example: a new row with
            // key 0 is inserted and rintPKRowJustInserted receives the new key; a row with key 42
            // is updated and that argument is left as passed.
            Boolean blnRtn = true;

            try
            {
                if (vdrEmployee.lngPKEmployee > 0)
                {
                    blnRtn = UpdateRow(vdrEmployee, ref rlsBLLMessage);
                }
                else
                {
                    blnRtn = InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Saves a row
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public Boolean SaveRow(dstEmployee.tblEmployeeRow vdrEmployee,
            ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Same key test, routing to the transactional overloads so both paths use the caller's
            // connection and transaction.
            Boolean blnRtn = true;

            try
            {
                if (vdrEmployee.lngPKEmployee > 0)
                {
                    blnRtn = UpdateRow(vdrEmployee, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        #endregion

        #region Select

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKCompany(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Company-key select. After the call, the caller reads the rows from the table passed
            // by ref.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKCompany(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKBankAccount(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects employees sharing a bank-account key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKBankAccount(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKDivision(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by division key. SetEmployeeForeignKeys fills this key from InsertNoneRow.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKDivision(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKDepartment(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by department key, filled the same way by SetEmployeeForeignKeys.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKDepartment(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLocation(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by location key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLocation(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLUTitle(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by title lookup key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLUTitle(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLUNICode(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by NI code lookup key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLUNICode(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLUPayrollStatus(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by payroll status key; GetEmployeePayrollStatus reads the same key as text.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLUPayrollStatus(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLUPaymentMethod(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by payment-method lookup key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLUPaymentMethod(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLUVPDBName(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by VPDB name key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLUVPDBName(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }


        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLUPayFrequency(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by pay-frequency key, the key that IsEmployeePaidInXWeekIncrements resolves
            // to text.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLUPayFrequency(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKLUPensionSchemeType(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by pension scheme type key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKLUPensionSchemeType(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vlngWFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByWFKCompany(Int64 vlngWFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by the Int64 company key stored in lngWFKCompany.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByWFKCompany(vlngWFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vlngWFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByWFKPortalRegistration(Int64 vlngWFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by the Int64 portal registration key.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByWFKPortalRegistration(vlngWFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByFKPensionSyncTransactionWhereLeaverSubmitted(Int32 vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by the pension sync transaction key recorded for a leaver submission.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByFKPensionSyncTransactionWhereLeaverSubmitted(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByEnumPortalRowStatus(Int32 venm, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by the portal row status, passed as the enum's int value.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByEnumPortalRowStatus(venm, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByEnumStudentLoanPlanType(Int32 venm, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by student loan plan type, passed as the enum's int value.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByEnumStudentLoanPlanType(venm, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all Employee records matching reference passed
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByEnum3YearReenromentStatus(Int32 venm, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by 3-year re-enrolment status, the column that
            // Set3YearReenromentStatusForEmployee writes.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByEnum3YearReenromentStatus(venm, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }



        /// <summary>
        /// Returns all employee records where the workforce PK equals the passed in value
        /// </summary>
        /// <param name="vlngWPK"></param>
        /// <param name="rdtEmployee"></param>
        /// <returns></returns>
        public Boolean GetRowsByWPKEmployee(Int32 vlngWPK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            // Selects by the Int32 value matched against lngWPKEmployee; GetEmployeePKFromWPK
            // reads the first row of the result.
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.SelectByWPKEmployee(vlngWPK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        #endregion

        #region Delete

        /// <summary>
        /// Deletes every employee on the company key through the DAL, with no validation.
        /// </summary>
        public Boolean DeleteRowsByFKCompany(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by bank-account key.
        /// </summary>
        public Boolean DeleteRowsByFKBankAccount(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKBankAccount(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by division key.
        /// </summary>
        public Boolean DeleteRowsByFKDivision(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKDivision(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by department key.
        /// </summary>
        public Boolean DeleteRowsByFKDepartment(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by location key.
        /// </summary>
        public Boolean DeleteRowsByFKLocation(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLocation(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by title lookup key.
        /// </summary>
        public Boolean DeleteRowsByFKLUTitle(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLUTitle(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by NI code lookup key.
        /// </summary>
        public Boolean DeleteRowsByFKLUNICode(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by payroll status key.
        /// </summary>
        public Boolean DeleteRowsByFKLUPayrollStatus(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLUPayrollStatus(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by payment-method key.
        /// </summary>
        public Boolean DeleteRowsByFKLUPaymentMethod(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by VPDB name key.
        /// </summary>
        public Boolean DeleteRowsByFKLUVPDBName(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLUVPDBName(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by pay-frequency key.
        /// </summary>
        public Boolean DeleteRowsByFKLUPayFrequency(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by pension scheme type key.
        /// </summary>
        public Boolean DeleteRowsByFKLUPensionSchemeType(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by the Int64 company key in lngWFKCompany.
        /// </summary>
        public Boolean DeleteRowsByWFKCompany(Int64 vlngWFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByWFKCompany(vlngWFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by the Int64 portal registration key.
        /// </summary>
        public Boolean DeleteRowsByWFKPortalRegistration(Int64 vlngWFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByWFKPortalRegistration(vlngWFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes employees by the pension sync transaction key recorded for a leaver submission.
        /// </summary>
        public Boolean DeleteRowsByFKPensionSyncTransactionWhereLeaverSubmitted(Int32 vintFK)
        {
            Boolean blnRtn = true;

            clsDALEmployee dalEmployee = new clsDALEmployee();

            try
            {
                blnRtn = dalEmployee.DeleteByFKPensionSyncTransactionWhereLeaverSubmitted(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        #endregion
    }

}
