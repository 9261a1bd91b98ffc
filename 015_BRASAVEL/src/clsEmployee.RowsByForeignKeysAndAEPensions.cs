/*
 * Wraps the employee data-access object so callers can fetch or delete employee rows by a foreign
 * key, portal key or enumerated status, fill default foreign keys on a new employee row, and set
 * up auto-enrolment pensions and postponements. Each Get/Delete wrapper creates its own
 * data-access object, hands the key (and, for reads, the caller's table by reference) straight
 * through, and returns its boolean with no extra logic. The pension flow starts at
 * SetAllEmployeePensionsAndStagingPostponementDatesForCompany: it loads the company's employees,
 * gives every employee without an auto-enrolment pension a copy of the chosen fund, then derives
 * staging postponement dates per employee. GetPostponementType classifies an employee's
 * postponement from their latest auto-enrolment history row, falling back to the company's duty
 * start date.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll.Enums;
using GalneRen.Generic.Constants;
using GalneRen.Pensions.Enums;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;

namespace BRASAVEL
{
    public partial class clsEmployee
    {

        /// <summary>
        /// Passes the long portal-registration key and the caller's table through to the
        /// data-access layer, which fills the table in place; the returned flag is the data-access
        /// result unchanged, and any exception is rethrown to the caller after the local flag is
        /// cleared.
        /// </summary>
        public bool GetRowsByWFKPortalRegistration(long vlngWFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.SelectByWFKPortalRegistration(vlngWFK, ref rdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Same pass-through pattern as the portal lookup, keyed on a pension sync transaction id;
        /// which employees qualify as "leaver submitted" is decided entirely by the data-access
        /// query, not here.
        /// </summary>
        public bool GetRowsByFKPensionSyncTransactionWhereLeaverSubmitted(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.SelectByFKPensionSyncTransactionWhereLeaverSubmitted(vintFK, ref rdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// The enum arrives as a plain int, so callers must cast their enum value; no range check
        /// is made before it reaches the query.
        /// </summary>
        public bool GetRowsByEnumPortalRowStatus(int venm, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.SelectByEnumPortalRowStatus(venm, ref rdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Same int-for-enum pass-through as the portal status lookup, selecting employees by their
        /// student loan plan type value.
        /// </summary>
        public bool GetRowsByEnumStudentLoanPlanType(int venm, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.SelectByEnumStudentLoanPlanType(venm, ref rdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Pass-through lookup by the re-enrolment status value; the method and the data-access
        /// call share the same spelling, so renaming one means renaming both.
        /// </summary>
        public bool GetRowsByEnum3YearReenromentStatus(int venm, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.SelectByEnum3YearReenromentStatus(venm, ref rdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Despite the parameter prefix, the key is an int and is handed unchanged to the
        /// data-access select; the caller's table is filled by reference.
        /// </summary>
        public bool GetRowsByWPKEmployee(int vlngWPK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.SelectByWPKEmployee(vlngWPK, ref rdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Each delete wrapper from here on takes a single key, creates a fresh data-access object
        /// and returns its result directly; none of them checks for dependent rows first, so any
        /// ordering against related tables is left to the caller or the database.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Removes employees by bank account key through the same delete pattern; the flag returned
        /// is whatever the data-access delete reports.
        /// </summary>
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKBankAccount(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees tied to one division key via the data-access layer.
        /// </summary>
        public bool DeleteRowsByFKDivision(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKDivision(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees tied to one department key via the data-access layer.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKDepartment(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees tied to one location key via the data-access layer.
        /// </summary>
        public bool DeleteRowsByFKLocation(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLocation(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees referencing one title lookup key.
        /// </summary>
        public bool DeleteRowsByFKLUTitle(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLUTitle(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees referencing one NI code lookup key.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLUNICode(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees referencing one payroll status lookup key.
        /// </summary>
        public bool DeleteRowsByFKLUPayrollStatus(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLUPayrollStatus(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees referencing one payment method lookup key.
        /// </summary>
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees referencing one lookup key of the VPDB name table.
        /// </summary>
        public bool DeleteRowsByFKLUVPDBName(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLUVPDBName(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees referencing one pay frequency lookup key.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes employees referencing one pension scheme type lookup key.
        /// </summary>
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Unlike the int-keyed deletes above, this one takes a long company key, matching the long
        /// portal keys used elsewhere in this class.
        /// </summary>
        public bool DeleteRowsByWFKCompany(long vlngWFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByWFKCompany(vlngWFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Long-keyed delete by portal registration, mirroring GetRowsByWFKPortalRegistration.
        /// </summary>
        public bool DeleteRowsByWFKPortalRegistration(long vlngWFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByWFKPortalRegistration(vlngWFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Deletes the employees the matching select at the top of this class would return for the
        /// same sync transaction id, using the data-access layer's own filter.
        /// </summary>
        public bool DeleteRowsByFKPensionSyncTransactionWhereLeaverSubmitted(int vintFK)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.DeleteByFKPensionSyncTransactionWhereLeaverSubmitted(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }

        /// <summary>
        /// Fills a new employee row with foreign keys before it is saved: zero-valued division,
        /// department, location, title, NI code, payroll status, payment method and pay frequency
        /// keys are replaced with defaults, while bank account, VPDB name and pension scheme type
        /// are set on every call. The row is changed in place; the returned flag is overwritten by
        /// each lookup, so it ends up reflecting only the last one run (the company read when pay
        /// frequency was zero, otherwise the VPDB name lookup).
        /// </summary>
        public bool SetEmployeeForeignKeys(ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow rdrEmployee)
        {
            List<clsBLLMessage> blsBLLMessages = new List<clsBLLMessage>();
            bool blnUpdateSuccessful = true;
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            clsLUBank objLUBank = new clsLUBank();
            dstLUBank.tblLUBankDataTable dtbLUBank = new dstLUBank.tblLUBankDataTable();
            clsBankAccount objBankAccount = new clsBankAccount();
            dstBankAccount.tblBankAccountDataTable dtBankAccount = new dstBankAccount.tblBankAccountDataTable();
            dstBankAccount.tblBankAccountRow drBankAccount;
            clsDivision objDivision = new clsDivision();
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();
            clsDepartment objDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            clsLocation objLocation = new clsLocation();
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();
            clsLUTitle objLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable dtLUTitle = new dstLUTitle.tblLUTitleDataTable();
            clsLUNICode objLUNICode = new clsLUNICode();
            dstLUNICode.tblLUNICodeDataTable dtLUNICode = new dstLUNICode.tblLUNICodeDataTable();
            clsLUPayrollStatus objLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtLUPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            clsLUPaymentMethod objLUPaymentMethod = new clsLUPaymentMethod();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable dtLUPaymentMethod = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();
            clsLUVPDBName objLUVPDBName = new clsLUVPDBName();
            dstLUVPDBName.tblLUVPDBNameDataTable dtbLUVPDBName = new dstLUVPDBName.tblLUVPDBNameDataTable();

            int intFKLUBank = 0;
            int intFKBankAccount = 0;
            int intFKDivision = 0;
            int intFKDepartment = 0;
            int intFKLocation = 0;
            int intFKLUTitle = 0;
            int intFKLUNICode = 0;
            int intFKLUPayrollStatus = 0;
            int intFKLUPaymentMethod = 0;
            int intFKLUVPDBName = 0;
            int intFKLUPayFrequency = 0;
            int intFKLUPensionSchemeType = 0;

            int intFKCompany = 0;

            try
            {
                // The company key is read first because every "None" lookup and insert below is
                // scoped to this company.
                intFKCompany = rdrEmployee.lngFKCompany;


                // Looks up the key of the "(None)" bank by name; the resulting key becomes the
                // bank of the placeholder account saved just below.
                blnUpdateSuccessful = objLUBank.GetPKFromBankName(ref dtbLUBank, "(None)", ref intFKLUBank);

                //Insert a BankAccount row for 'None'
                drBankAccount = (dstBankAccount.tblBankAccountRow)dtBankAccount.NewRow();
                drBankAccount.lngFKLUBank = intFKLUBank;
                drBankAccount.strBankAccountName = "";
                // SaveRow runs on every call, so each employee passed through here gets its own
                // new placeholder account, and its new key comes back in intFKBankAccount to be
                // written to the employee at the end.
                objBankAccount.SaveRow(drBankAccount, ref intFKBankAccount, ref blsBLLMessages);
                // A zero key means no division was chosen; the company's existing "None" division
                // is reused when one is found, otherwise one is inserted and its new key returned
                // through intFKDivision.
                if (rdrEmployee.lngFKDivision == 0)
                {
                    if (!objDivision.GetNoneByFKCompany(rdrEmployee.lngFKCompany, ref dtDivision))
                    {
                        blnUpdateSuccessful = objDivision.InsertNoneRow(intFKCompany, ref intFKDivision, ref blsBLLMessages);
                    }
                    else
                    {
                        // Only the first matching row is used if the company has several "None"
                        // divisions.
                        intFKDivision = dtDivision[0].lngPKDivision;
                    }
                    rdrEmployee.lngFKDivision = intFKDivision;
                }


                // Same find-or-insert rule as divisions: a department key of zero is replaced with
                // the company's "None" department, created if missing.
                if (rdrEmployee.lngFKDepartment == 0)
                {
                    if (!objDepartment.GetNoneByFKCompany(rdrEmployee.lngFKCompany, ref dtDepartment))
                    {
                        blnUpdateSuccessful = objDepartment.InsertNoneRow(intFKCompany, ref intFKDepartment, ref blsBLLMessages);
                    }
                    else
                    {
                        intFKDepartment = dtDepartment[0].lngPKDepartment;
                    }
                    rdrEmployee.lngFKDepartment = intFKDepartment;
                }


                // Same find-or-insert rule for location, scoped to the employee's company.
                if (rdrEmployee.lngFKLocation == 0)
                {
                    if (!objLocation.GetNoneByFKCompany(rdrEmployee.lngFKCompany, ref dtLocation))
                    {
                        blnUpdateSuccessful = objLocation.InsertNoneRow(intFKCompany, ref intFKLocation, ref blsBLLMessages);
                    }
                    else
                    {
                        intFKLocation = dtLocation[0].lngPKLocation;
                    }
                    rdrEmployee.lngFKLocation = intFKLocation;
                }

                // Title, NI code, payroll status and payment method below are shared lookups, not
                // per-company rows, so they are only searched by name and never inserted; if a
                // name is missing the key stays at zero.
                if (rdrEmployee.lngFKLUTitle == 0)
                {
                    blnUpdateSuccessful = objLUTitle.GetPKFromTitleName(ref dtLUTitle, "Mr", ref intFKLUTitle);
                    rdrEmployee.lngFKLUTitle = intFKLUTitle;
                }

                if (rdrEmployee.lngFKLUNICode == 0)
                {
                    blnUpdateSuccessful = objLUNICode.GetPKFromNICodeName(ref dtLUNICode, "A", ref intFKLUNICode);
                    rdrEmployee.lngFKLUNICode = intFKLUNICode;
                }

                if (rdrEmployee.lngFKLUPayrollStatus == 0)
                {
                    blnUpdateSuccessful = objLUPayrollStatus.GetPKFromPayrollStatusName(ref dtLUPayrollStatus, "Active", ref intFKLUPayrollStatus);
                    rdrEmployee.lngFKLUPayrollStatus = intFKLUPayrollStatus;
                }

                if (rdrEmployee.lngFKLUPaymentMethod == 0)
                {
                    blnUpdateSuccessful = objLUPaymentMethod.GetPKFromPaymentMethodName(ref dtLUPaymentMethod, "Cash", ref intFKLUPaymentMethod);
                    rdrEmployee.lngFKLUPaymentMethod = intFKLUPaymentMethod;
                }



                // This lookup is unconditional, so the employee's VPDB name key is always
                // overwritten with the "(None)" entry at the end, even if the row already had a
                // value.
                blnUpdateSuccessful = objLUVPDBName.GetPKFromLUVPDBNameName(ref dtbLUVPDBName, "(None)", ref intFKLUVPDBName);

                // A missing pay frequency is inherited from the company's default; if the company
                // row cannot be read the key is set back to zero.
                if (rdrEmployee.lngFKLUPayFrequency == 0)
                {
                    blnUpdateSuccessful = objCompany.GetCompanyRow(intFKCompany, ref dtCompany);

                    if (blnUpdateSuccessful)
                    {
                        // Assumes the company read returned at least one row whenever it reported
                        // success.
                        drCompany = dtCompany.Rows[0] as DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow;

                        intFKLUPayFrequency = drCompany.lngFKLUPayFrequency;
                    }

                    rdrEmployee.lngFKLUPayFrequency = intFKLUPayFrequency;
                }


                // Written back to the same value read at the start, so the company key never
                // changes.
                rdrEmployee.lngFKCompany = intFKCompany;

                rdrEmployee.lngFKBankAccount = intFKBankAccount;
                rdrEmployee.lngFKLUVPDBName = intFKLUVPDBName;
                // intFKLUPensionSchemeType is never assigned after its initial zero, so the
                // employee's pension scheme type is always reset to zero here.
                rdrEmployee.lngFKLUPensionSchemeType = intFKLUPensionSchemeType;
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {
                blnUpdateSuccessful = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnUpdateSuccessful = false;
                throw exc;
            }

            return blnUpdateSuccessful;
        }

        /// <summary>
        /// Passes the company, tax period and pay frequency key through to the leavers query and
        /// fills the caller's table; how the period maps to dates is decided in the data-access
        /// layer.
        /// </summary>
        public bool GetLeaversInPayPeriodByCompany(int intFKCompany, int intTaxPeriod, int intFKLUPayFrequency, ref dstEmployee.tblEmployeeDataTable vdtEmployee)
        {
            bool blnFound = true;
            DORVAVO.clsDALEmployee objDALEmployee = new DORVAVO.clsDALEmployee();

            try
            {
                blnFound = objDALEmployee.SelectLeaversInPeriodByCompany(intFKCompany, intTaxPeriod, intFKLUPayFrequency, ref vdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {

                blnFound = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {

                blnFound = false;
                throw exc;
            }

            return blnFound;
        }
        
        /// <summary>
        /// Classifies an employee's auto-enrolment postponement into renmAutoEnrolPostponementType,
        /// returning true in every case because blnFound is never changed. When history exists but
        /// its latest row is not a postponement, or when there is no history and the company row
        /// cannot be read, the ref value is left as the caller passed it, so callers should set a
        /// starting value.
        /// </summary>
        public bool GetPostponementType(dstEmployee.tblEmployeeRow vdrEmployee, ref AutoEnrolmentPostponementType renmAutoEnrolPostponementType)
        {
            bool blnFound = true;
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();

            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            // A detached row is created only so it can be passed by reference; the history lookup
            // replaces it with the most recent row.
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();


            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            if (objAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(vdrEmployee.lngPKEmployee, dtAutoEnrolHistory, ref drAutoEnrolHistory))
            {
                if (drAutoEnrolHistory.lngAutoEnrolType == (int) clsEnum.enmAssessmentType.ePostponed)
                {
                    // The comparison date has equal day and month, so parsing it gives the same
                    // value whatever the culture's day/month order; dates at or before it count as
                    // unset. The worker postponement wins only when it is set and strictly later
                    // than the eligible-jobholder date.
                    if (vdrEmployee.dtmWorkerPostponeDate > DateTime.Parse("01/01/1900") &&
                        (vdrEmployee.dtmWorkerPostponeDate > vdrEmployee.dtmEJPostponementDate))
                    {
                        objCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany);
                        // Example: duty start later than the join date means the employee joined
                        // before staging, giving staging postponement; joining on or after duty
                        // start gives starter postponement.
                        if (dtCompany[0].dtmDutyStart > vdrEmployee.dtmJoinDate)
                        {
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.StagingPostponement;    
                        }
                        else
                        {
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.StarterPostponement; //Duty Start default
                        }
                    }
                    else if (vdrEmployee.dtmEJPostponementDate > DateTime.Parse("01/01/1900") &&
                             (vdrEmployee.dtmEJPostponementDate > vdrEmployee.dtmWorkerPostponeDate))
                    {
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.EligibleJobholderPostponement;
                    }
                    else
                    {
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.None;
                    }
                    
                }            
            }
            else
            {
                // With no history, the company must have a set duty start before any postponement
                // applies; an unset duty start gives None.
                if (objCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany))
                {

                    if (dtCompany[0].dtmDutyStart > DateTime.Parse("01/01/1900"))
                    {
                        // Without history, any set eligible-jobholder date takes priority over the
                        // join-date comparison, regardless of the worker postponement date.
                        if (vdrEmployee.dtmEJPostponementDate > DateTime.Parse("01/01/1900"))
                        {
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.EligibleJobholderPostponement;
                        }
                        else
                        {
                            if (dtCompany[0].dtmDutyStart > vdrEmployee.dtmJoinDate)
                            {
                                renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.StagingPostponement;    
                            }
                            else
                            {
                                renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.StarterPostponement; //Duty Start default
                            }
                        }

                    }
                    else
                    {renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.None;}
                }

            }



            return blnFound;
        }
 
   
        /// <summary>
        /// Gives every employee in the table who has no auto-enrolment pension yet a new employee
        /// pension row copied from the chosen fund, and returns false with a critical message when
        /// the fund id is not positive, the fund cannot be read, or any copy or save fails.
        /// Employees who already have such a pension are skipped without changing them, and the
        /// loop continues past failures, so one bad employee does not stop the others.
        /// </summary>
        public bool AddAutoEnrolmentPensionToAllEmployees(int vintPKAutoEnrolmentPensionFund, dstEmployee.tblEmployeeDataTable vdtEmployee, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnUpdateSuccessful = true;

            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtAutoEnrolmentPension = new dstPensionFund.tblPensionFundDataTable();

            clsEmployeePensionFund objEmployeeAutoEnrolmentPension = new clsEmployeePensionFund();
            DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable dtEmployeeAutoEnrolmentPension = new DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();

            dstEmployeePensionFund.tblEmployeePensionFundDataTable dtEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            // One row object is reused for every employee; CopyValuesToEmployeeAEPensionDataRow
            // resets it through SetRowDefaults before filling it, so values from the previous
            // employee do not carry over.
            dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund =(dstEmployeePensionFund.tblEmployeePensionFundRow)dtEmployeePensionFund.NewRow();

            clsBLLMessage blsBLLMessage = new clsBLLMessage();
            int intPK = 0;

            try
            {
                // Zero or a negative id counts as "no fund provided" and skips all database work.
                if (vintPKAutoEnrolmentPensionFund > 0)
                {
                    if (objPensionFund.GetPensionFundRow(vintPKAutoEnrolmentPensionFund, ref dtAutoEnrolmentPension))
                    {
                        foreach (DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee in vdtEmployee.Rows)
                        {

                            // A true result means the employee already has an auto-enrolment
                            // pension, so only employees for whom the lookup returns false are
                            // given a new one.
                            if (!objEmployeeAutoEnrolmentPension.GetEmployeeAEPension(drEmployee.lngPKEmployee, ref dtEmployeeAutoEnrolmentPension))
                            {
                                //internal method to copy the values from the AutoEnrolmentPension to the EmployeeAutoEnrolmentPension
                                if (CopyValuesToEmployeeAEPensionDataRow(drEmployee.lngPKEmployee, dtAutoEnrolmentPension[0], ref drEmployeePensionFund))
                                {
                                    //Save new employee auto enrolment pension
                                    if (!objEmployeeAutoEnrolmentPension.SaveRow(drEmployeePensionFund, ref intPK, ref rlsBLLMessages))
                                    {
                                        blnUpdateSuccessful = false;
                                        blsBLLMessage.MessageTitle = "Error";
                                        blsBLLMessage.MessageDescription = "An error saving employee pension.";
                                        blsBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                                        rlsBLLMessages.Add(blsBLLMessage);
                                    }
                                    
                                }
                                else
                                {
                                    blnUpdateSuccessful = false;
                                    blsBLLMessage.MessageTitle = "Error";
                                    blsBLLMessage.MessageDescription = "An error copying values to employee pension fund.";
                                    blsBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                                    rlsBLLMessages.Add(blsBLLMessage);
                                }
                            }
                        }
                    }
                    else
                    {
                        blnUpdateSuccessful = false;
                        blsBLLMessage.MessageTitle = "Error";
                        blsBLLMessage.MessageDescription = "An error occurred retrieving the pension fund.";
                        blsBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLMessages.Add(blsBLLMessage);
                    }

                }
                else
                {
                    blnUpdateSuccessful = false;
                    blsBLLMessage.MessageTitle = "Pension Not Provided";
                    blsBLLMessage.MessageDescription = "No pension fund id has been provided.";
                    blsBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                    rlsBLLMessages.Add(blsBLLMessage);
                }
            }
            catch (Exception exc)
            {

                blnUpdateSuccessful = false;
                throw exc;
            }
            finally
            {
                // Runs even when an exception is rethrown, emptying the fund table before the
                // reference is dropped.
                dtAutoEnrolmentPension.Rows.Clear();
                dtAutoEnrolmentPension = null;
            }

            return blnUpdateSuccessful;
        }

        /// <summary>
        /// Turns the reused pension row into an auto-enrolment pension for one employee: defaults
        /// are applied first, then the employee key, fund key and the fund's contribution settings
        /// are copied across. Returns false without copying anything if the defaults cannot be
        /// applied.
        /// </summary>
        private bool CopyValuesToEmployeeAEPensionDataRow(int vintPKEmployee, dstPensionFund.tblPensionFundRow vdrPensionFund, ref dstEmployeePensionFund.tblEmployeePensionFundRow rdrEmployeePensionFund)
        {
            bool blnUpdateSuccessful = true;

            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();

            try
            {
                // Defaults must be set before the copy, because assigning defaults afterwards
                // would overwrite the fund's values.
                if (objEmployeePensionFund.SetRowDefaults(ref rdrEmployeePensionFund))
                {
                    rdrEmployeePensionFund.blnAEPension = true;

                    //Set defaults
                    rdrEmployeePensionFund.blnEmployeePercentage = true;                //if not percentage it would be calculated based on earnings threshold so don't use this default
                    rdrEmployeePensionFund.blnEmployerPaysEeNIRebate = vdrPensionFund.blnErPaysEeNIRebate;
                    rdrEmployeePensionFund.blnEmployerPercentage = true;                //if not percentage it would be calculated based on earnings threshold so don't use this default
                    rdrEmployeePensionFund.blnSalaryExchange = vdrPensionFund.blnSalaryExchange;
                    // Contribution percentages come from the fund's own settings, so changing the
                    // fund later does not change pensions already saved from it.
                    rdrEmployeePensionFund.dblEePercent = vdrPensionFund.dblEePercentage;
                    rdrEmployeePensionFund.dblErNICReinvestment = vdrPensionFund.dblErNICReinvestment;
                    rdrEmployeePensionFund.dblErPercent = vdrPensionFund.dblErPercentage;
                    rdrEmployeePensionFund.lngFKAEGroup = vdrPensionFund.lngFKAEGroup;
                    rdrEmployeePensionFund.lngFKEmployee = vintPKEmployee;
                    // The scheme type is fixed to the auto-enrolment scheme whatever type the fund
                    // itself has.
                    rdrEmployeePensionFund.lngFKLUPensionSchemeType = (int)clsEnum.enmLUPensionSchemeType.AutoEnrolmentPensionScheme; //11
                    rdrEmployeePensionFund.lngFKPaymentSource = vdrPensionFund.lngFKPaymentSource;
                    rdrEmployeePensionFund.lngFKPensionFund = vdrPensionFund.lngPKPensionFund;
                }
                else
                {
                    blnUpdateSuccessful = false;
                }
            }
            catch (Exception exc)
            {

                blnUpdateSuccessful = false;
                throw exc;
            }

            return blnUpdateSuccessful;
        }

        /// <summary>
        /// Company-wide setup run in order: load all of the company's employees, attach the
        /// auto-enrolment pension, then derive and save a staging postponement date for each
        /// employee who lacks one. If no employees are found or the pension step fails, no dates
        /// are set; a failed derivation or update sets the result to false but the loop carries on
        /// with the remaining employees.
        /// </summary>
        public bool SetAllEmployeePensionsAndStagingPostponementDatesForCompany(int vintPKAEPensionFund, dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnUpdateSuccessful = true;

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();

            // Reused for every employee; it is always overwritten before being read, because the
            // derivation either assigns it or returns false.
            DateTime dtmPostponementEndDate = new DateTime();

            try
            {
                //Get all employees that belong to this company
                if (GetRowsByFKCompany(vdrCompany.lngPKCompany, ref dtEmployee))
                {
                    //Add auto enrolment pension to all employees
                    if (AddAutoEnrolmentPensionToAllEmployees(vintPKAEPensionFund, dtEmployee, ref rlsBLLMessages))
                    {
                        //Set employee staging postponement end date
                        foreach (dstEmployee.tblEmployeeRow drEmployee in dtEmployee.Rows)
                        {
                            //Check whether employee has a valid staging postponement
                            //If employee does not have a valid staging postponement then derive it where necessary
                            if (drEmployee.dtmWorkerPostponeDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                // Only employees whose worker postponement date is at or before
                                // the default date are processed, so dates already set are never
                                // replaced.
                                if (DeriveEmployeePostponementDateOnStaging(vdrCompany, drEmployee, ref dtmPostponementEndDate, ref rlsBLLMessages))
                                {
                                    drEmployee.dtmWorkerPostponeDate = dtmPostponementEndDate;
                                    // Each employee is saved one at a time, so a failure leaves
                                    // earlier employees already updated.
                                    if (!UpdateRow(drEmployee, ref rlsBLLMessages))
                                    {
                                        blnUpdateSuccessful = false;
                                    }
                                }
                                else
                                {
                                    blnUpdateSuccessful = false;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception exc)
            {

                blnUpdateSuccessful = false;
                throw exc;
            }
            finally
            {
                // Clears the employee rows in the finally block so they are released even when an
                // exception is rethrown.
                dtEmployee.Rows.Clear();
                dtEmployee = null;
            }

            return blnUpdateSuccessful;
        }

        #region 'Derivation'

        /// <summary>
        /// Works out a staging postponement end date for one employee from the company's settings
        /// and returns it through rdtmPostponementEndDate. If the company does not postpone
        /// assessment on staging it returns false and leaves the date untouched, which makes the
        /// company-wide update report failure for every employee still lacking a date.
        /// </summary>
        private bool DeriveEmployeePostponementDateOnStaging(dstCompany.tblCompanyRow vdrCompany, dstEmployee.tblEmployeeRow vdrEmployee, ref DateTime rdtmPostponementEndDate, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnUpdateSuccessful = true;

            clsEmployee objEmployee = new clsEmployee();

            clsBLLMessage blsMessage = new clsBLLMessage();

            //Get the pay frequency
            PayFrequency enmPayFrequency = PayFrequency.PayFrequencyNone;
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                //Check whether the company has a defined staging postponement that applies to all employees
                if (vdrCompany.blnPostponeAssessonStaging)
                {
                    //Check whether company defined it's own staging postponement date
                    if (vdrCompany.blnDefineOwnPostponementOnStaging)
                    {
                        // A company-defined date is used as is for every employee, ignoring each
                        // employee's pay frequency.
                        rdtmPostponementEndDate = vdrCompany.dtmDelayAssessmentDate;
                    }
                    else //Use autoenrolment legislation to dervive the staging postponement
                    {
                        // The pay frequency is converted from the employee's lookup key to the
                        // enum that the derivation needs; the enum starts at PayFrequencyNone in
                        // case the conversion does not set it.
                        objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vdrEmployee.lngFKLUPayFrequency);
                        // ImportRow copies the company row into this new table, because a DataRow
                        // can belong to only one table and the derivation method expects a table
                        // rather than a row.
                        dtCompany.ImportRow(vdrCompany);
                        blnUpdateSuccessful = objEmployee.GetDerivedStagingPostponementEndDate(enmPayFrequency, dtCompany, ref rdtmPostponementEndDate);
                    }
                }
                else
                {
                    blnUpdateSuccessful = false;
                }
            }
            catch (Exception exc)
            {

                blnUpdateSuccessful = false;
                throw exc;
            }
            finally
            {
                // Clears only the copied company row; the caller's company row and its table are
                // not affected.
                dtCompany.Rows.Clear();
                dtCompany = null;
            }

            return blnUpdateSuccessful;
        }

        
        #endregion
    }
}
