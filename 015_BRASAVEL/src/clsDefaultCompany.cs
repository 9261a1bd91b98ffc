/*
 * Wraps the default-company table for the layers above. It seeds a new row with blank values, and
 * it passes reads, deletes, inserts and updates to a clsDALDefaultCompany created fresh for each
 * call, running clsDefaultCompanyValidate before every insert or update. SaveRow chooses between
 * insert and update from the row's primary key. InsertRow, UpdateRow and SaveRow each have an
 * overload that carries a caller's SqlConnection and SqlTransaction through to the data layer.
 * SetDefaultCompanyValuesIgnoringKeys copies stored defaults onto a company row by column name,
 * and GetPayFrequency and GetSection read the first default row to fetch a description or a
 * section name. The class keeps no fields, so its calls need no particular order.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no state; every method builds the helper objects it needs, so an instance can be
    /// reused or created for a single call with the same effect.
    /// </summary>
    public class clsDefaultCompany 
    {
        /// <summary>
        /// Writes a fixed starting value into each column assigned below: 0 for the lng and dbl
        /// columns, empty strings for the str columns, false for the bln flags, and
        /// clsDefaultColumnValues.dtm_DEFAULT_VALUE for the dates. The row object is changed in
        /// place. The primary key column is not assigned here, so whether SaveRow later inserts or
        /// updates depends on whatever key the row already carries.
        /// </summary>
        public bool SetRowDefaults(ref dstDefaultCompany.tblDefaultCompanyRow rdrDefaultCompany)
        {
            // Set the default values for the new record.

            var rblnIsOK = true;

            try
            {
                // Foreign-key columns start at 0 rather than DBNull. Typed dataset rows throw when
                // a value-type column holding DBNull is read through its property, so filling
                // these lets later code read them directly.
                rdrDefaultCompany.lngFKBankAccount = 0;
                rdrDefaultCompany.lngFKLUPayFrequency = 0;
                rdrDefaultCompany.lngFKLUBACSFileFormat = 0;
                rdrDefaultCompany.lngFKLUCHAPSFileFormat = 0;
                rdrDefaultCompany.lngFKContact = 0;
                rdrDefaultCompany.lngFKPayslipReport = 0;
                rdrDefaultCompany.strTaxDistrict = "";
                rdrDefaultCompany.strAccountOffice = "";
                rdrDefaultCompany.blnShowBACSHeader = false;
                rdrDefaultCompany.lngNICMethod = 0;
                rdrDefaultCompany.blnSERelief = false;
                rdrDefaultCompany.lngSchemeType = 0;
                rdrDefaultCompany.blnDisplayForenames = false;
                rdrDefaultCompany.lngStaffNoLength = 0;
                rdrDefaultCompany.lngCalculationType = 0;
                rdrDefaultCompany.dblRounding = 0;
                rdrDefaultCompany.blnPayifNoHours = false;
                rdrDefaultCompany.blnSinglePayslipPerPage = false;
                rdrDefaultCompany.blnForenamesOnPayslip = false;
                rdrDefaultCompany.blnShowPayMethod = false;
                rdrDefaultCompany.blnPrintZeroNetPay = false;
                rdrDefaultCompany.blnPrintSecurityPayslipBoxes = false;
                rdrDefaultCompany.blnPrintSalutation = false;
                rdrDefaultCompany.blnSuppressTitles = false;
                rdrDefaultCompany.blnShowHolidayPay = false;
                rdrDefaultCompany.blnShowHolidayCredits = false;
                rdrDefaultCompany.blnShowEmployersPension = false;
                rdrDefaultCompany.blnPageThrowSections = false;
                rdrDefaultCompany.blnSupressSupercededP11 = false;
                rdrDefaultCompany.blnSuppressTitleShading = false;
                rdrDefaultCompany.blnShowEeCostIRRem = false;
                rdrDefaultCompany.blnShowAddressOnPayrollLabels = false;
                rdrDefaultCompany.blnCalcAuditNINetRebate = false;
                rdrDefaultCompany.strGLCode = "";
                // The GL code length and position columns come in matching pairs for the company,
                // division, department, location and event parts, and every pair starts at 0.
                rdrDefaultCompany.lngGLCodeCompanyLength = 0;
                rdrDefaultCompany.lngGLCodeDivisionLength = 0;
                rdrDefaultCompany.lngGLCodeDepartmentLength = 0;
                rdrDefaultCompany.lngGLCodeLocationLength = 0;
                rdrDefaultCompany.lngGLCodeEventLength = 0;
                rdrDefaultCompany.lngGLCodeCompanyPosition = 0;
                rdrDefaultCompany.lngGLCodeDivisionPosition = 0;
                rdrDefaultCompany.lngGLCodeDepartmentPosition = 0;
                rdrDefaultCompany.lngGLCodeLocationPosition = 0;
                rdrDefaultCompany.lngGLCodeEventPosition = 0;
                // The eight first-payslip and first-period-end dates form one pair for each of the
                // weekly, two-weekly, four-weekly and monthly frequencies. They take the shared
                // default date constant instead of being left null.
                rdrDefaultCompany.dtmFirstWeeklyPayslipDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.dtmFirstWeeklyPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.dtmFirstTwoWeeklyPayslipDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.dtmFirstFourWeeklyPayslipDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.dtmFirstMonthlyPayslipDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.dtmFirstMonthlyPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrDefaultCompany.lngFKTaxDistrict = 0;
                rdrDefaultCompany.strCompanyGLCode = "";
                rdrDefaultCompany.lngDateOfEachMonth = 0;
                rdrDefaultCompany.lngWeekNumberOfMonth = 0;
                rdrDefaultCompany.lngDayOfWeek = 0;
                rdrDefaultCompany.blnCHAPSAdviceIndicator = false;

                rdrDefaultCompany.blnYTDIRRem = false;
                rdrDefaultCompany.blnWindowedOHPZ1 = false;
                rdrDefaultCompany.blnBACSListDates = false;
                rdrDefaultCompany.blnShowERNI = false;
                rdrDefaultCompany.lngBasicPayAdjustment = 0;
                rdrDefaultCompany.blnThreePartP45Stat = false;

                 rdrDefaultCompany.blnExcludeOnHold = false;
                rdrDefaultCompany.blnDEOFormat = false;
                rdrDefaultCompany.blnEmailPayslipToEmp = false;
                rdrDefaultCompany.blnSalaried = false;
                rdrDefaultCompany.blnIrregularPayment = false;
                rdrDefaultCompany.strNormalHoursWorked = "";
                rdrDefaultCompany.blnHolidayHours = false;
                rdrDefaultCompany.dblHolsAllowance = 0;
                rdrDefaultCompany.lngFKLUPaymentMethod = 0;
                rdrDefaultCompany.dblPayRate = 0;
                rdrDefaultCompany.dblStdHours = 0;
                rdrDefaultCompany.lngFKLUPensionSchemeType = 0;
                rdrDefaultCompany.blnFreeOfTaxPayments = false;
                rdrDefaultCompany.blnExpensesorBenefits = false;
                rdrDefaultCompany.blnEmpOutOfUK = false;
                rdrDefaultCompany.blnEmpPaidtoThirdParty = false;
                rdrDefaultCompany.blnServicePayments = false;
                rdrDefaultCompany.blnP11DDue = false;
                rdrDefaultCompany.lngFKLUNICode = 0;
                rdrDefaultCompany.blnHMRCPaymentQuarterly = false;
                rdrDefaultCompany.strQuarterlyRptTextPayDirect = "";
                rdrDefaultCompany.strQuarterlyRptTextNotPD = "";
                rdrDefaultCompany.blnPayDirect = false;
                // Each pay frequency has its own postponement column, and all four start at 0.
                rdrDefaultCompany.lngWeeklyPostponement = 0;
                rdrDefaultCompany.lngTwoWeeklyPostponement = 0;
                rdrDefaultCompany.lngFourWeeklyPostponement = 0;
                rdrDefaultCompany.lngMonthlyPostponement = 0;
                rdrDefaultCompany.lngAnnualTaxMonth = 0;
                rdrDefaultCompany.lngHMRCPayment = 0;
                rdrDefaultCompany.blnOnePageCalcAuditReport = false;
                rdrDefaultCompany.lngFKSection = 0;
                rdrDefaultCompany.lngEffectiveDateOption = 0;
                rdrDefaultCompany.strEmailSubject = "";
                rdrDefaultCompany.strEmailMessage = "";
                rdrDefaultCompany.strCompanyEmailSubject = "";
                rdrDefaultCompany.strCompanyEmailMessage = "";
                rdrDefaultCompany.strAutoEnrolmentLetter = "";
                rdrDefaultCompany.strAutoEnrolmentInsert = "";
                rdrDefaultCompany.strNonEnrolmentLetter = "";
                rdrDefaultCompany.strPostponementLetter = "";
                // This enum-valued column is the one GetRowsByEnumMonthlyPayslipDateSetting
                // filters on. Like the other numeric columns, it starts at 0.
                rdrDefaultCompany.lngenmMonthlyPayslipDateSetting = 0;

            }
            catch (SqlException Ex)
            {
                // If a setter throws, the columns assigned before it keep their new values and the
                // exception goes on to the caller. As a result, the method returns true whenever
                // it returns normally.
                rblnIsOK = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                rblnIsOK = false;
                throw Ex;
            }
            return rblnIsOK;
        }


        // GetDefaultCompanyRow fills the given data table with data from the
        // identified row in tblDefaultCompany.  Sends back true if the operation
        // is successful and false if the operation fails because an SQL
        // exception or some other exception occurs.
        public bool GetDefaultCompanyRow(int vintPK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        { // fill by PK unique value   
            // The data layer's result is passed back unchanged. Exceptions are thrown on to the
            // caller rather than turned into false, so a false return can only come from SelectRow
            // itself; the other wrappers below follow the same pattern.
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            // The caller's table is filled by reference. What happens when vintPK matches no row
            // is decided inside SelectRow.
            try { blnResult = cDAL.SelectRow(vintPK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetDefaultCompanyRow'
        // GetDefaultCompanyRows fills the given data table with data from all
        // rows in tblDefaultCompany.  Sends back true if the operation
        // is successful and false if the operation fails because an
        // SQL exception or some other exception occurs.
        public bool GetDefaultCompanyRows(ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            // GetPayFrequency and GetSection both call this method and then read only the first
            // row of the filled table.
            try { blnResult = cDAL.SelectRows(ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetDefaultCompanyRows'
        // DeletedefaultCompanyRow deletes the identified row from tblDefaultCompany.
        // Sends back true if the operaiont succeeds and false if the
        // operation fails because the database must not be changed, an
        // SQL exception has occurred, or some other exception has occurred.
        public bool DeleteDefaultCompanyRow(int vintPK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            // No validation runs before a delete; the key goes straight to the data layer, and its
            // result becomes the return value.
            try { blnResult = cDAL.DeleteRow(vintPK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteDefaultCompanyRow'
        // DeleteDefaultCompanyRows deletes all the rows from tblDefaultCompany.
        // Sends back true if the operaiont succeeds and false if the
        // operation fails because the database must not be changed, an
        // SQL exception has occurred, or some other exception has occurred.
        public bool DeleteDefaultCompanyRows()
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            // This call takes no key or filter of any kind and is passed straight to DeleteRows.
            try { blnResult = cDAL.DeleteRows(); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteDefaultCompanyRows'

        // InsertRow inserts a given data row into the database.  Sends
        // back true if the operation is successful and false if the
        // operation fails because a validation exception occurs, an
        // SQL exception occurs, or some other exception occurs.
        public bool InsertRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate cValidate = new clsDefaultCompanyValidate();
            try
            {
                // Validation runs first and may add messages to rlsBLLMessage. When it fails, the
                // data layer is never called, rintPKRowJustInserted keeps the caller's value, and
                // the method returns false.
                if (cValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    // The data layer receives rintPKRowJustInserted by reference, so any key it
                    // sets for the new row reaches the caller.
                    blnResult = cDAL.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted);
                }
                else { blnResult = false; }
            }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'InsertRow'
        /// <summary>
        /// Follows the same steps as the overload above, but hands the caller's connection and
        /// transaction to the data layer so the insert can join other writes in one transaction.
        /// This method neither commits nor rolls back that transaction.
        /// </summary>
        public bool InsertRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate cValidate = new clsDefaultCompanyValidate();
            try
            {
                // A failed validation returns false before the connection or transaction is
                // touched.
                if (cValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    blnResult = cDAL.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else { blnResult = false; }
            }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'InsertRow'

        // UpdateRow updates a given data row in the database.  Sends back
        // true if the operation is successful and false if the operation
        // fails because a validation exception occurs, an SQL exception 
        // occurs, or some other exception occurs.
        public bool UpdateRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate cValidate = new clsDefaultCompanyValidate();
            try
            {
                // Validation gates the update in the same way as InsertRow. A failed check returns
                // false without calling the data layer, and the reasons stay in rlsBLLMessage.
                if (cValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    blnResult = cDAL.UpdateRow(vdrDefaultCompany);
                }
                else { blnResult = false; }
            }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'UpdateRow'
        /// <summary>
        /// Same as the UpdateRow above, except the caller's connection and transaction are passed
        /// through to the data layer. Committing or rolling back stays with the caller.
        /// </summary>
        public bool UpdateRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate cValidate = new clsDefaultCompanyValidate();
            try
            {
                if (cValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    blnResult = cDAL.UpdateRow(vdrDefaultCompany, ref rcnn, ref rtrn);
                }
                else { blnResult = false; }
            }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'UpdateRow'

        // SaveRow either inserts or updates depending upon the primary key
        // for the given row.  The primary key will be included in the update.  
        // Sends back true if the save operation is successful and false if the
        // save operation fails because a validation exception occurs, an
        // SQL exception occurs, or some other exception occurs.
        public bool SaveRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            try
            {
                // Worked cases: a row whose lngPKDefaultCompany is 42 goes to UpdateRow, and
                // rintPKRowJustInserted is left as passed in. A row holding 0 or any negative
                // value goes to InsertRow, which is the only path that can set that key.
                if (vdrDefaultCompany.lngPKDefaultCompany > 0)
                {
                    blnResult = UpdateRow(vdrDefaultCompany, ref rlsBLLMessage);
                }
                else
                {
                    blnResult = InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'SaveRow'
        public bool SaveRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            try
            {
                // Takes the same key-based branch as the SaveRow above. Both branches pass on the
                // same connection and transaction, so either write joins the caller's transaction.
                if (vdrDefaultCompany.lngPKDefaultCompany > 0)
                {
                    blnResult = UpdateRow(vdrDefaultCompany, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'SaveRow'

        // GetRowsParent functions retrieve all rows from this child table for a 
        // given parent key.  Sends back true if the operation is successful 
        // and false if the operation fails because an SQL exception occurs, 
        // or some other exception occurs.
        // The comments that pertain to this function generally apply to 
        // all GetRowsParent functions within this class.
        public bool GetRowsByFKBankAccount(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            // Each GetRowsBy method below differs only in which data-layer select it calls. vintFK
            // is passed unchecked, so 0, the value SetRowDefaults gives every foreign key, is sent
            // like any other value.
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKBankAccount(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKBankAccount'
        /// <summary>
        /// Selects by the pay frequency lookup key, the same key GetPayFrequency later turns into a
        /// description.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKLUPayFrequency(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKLUPayFrequency'
        public bool GetRowsByFKLUBACSFileFormat(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKLUBACSFileFormat(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKLUBACSFileFormat'
        public bool GetRowsByFKLUCHAPSFileFormat(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKLUCHAPSFileFormat(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKLUCHAPSFileFormat'
        public bool GetRowsByFKContact(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKContact(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKContact'
        public bool GetRowsByFKPayslipReport(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKPayslipReport(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKPayslipReport'
        /// <summary>
        /// Filters on lngFKTaxDistrict, the numeric key, not on the strTaxDistrict text column.
        /// </summary>
        public bool GetRowsByFKTaxDistrict(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKTaxDistrict(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKTaxDistrict'
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKLUPaymentMethod(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKLUPaymentMethod'
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKLUPensionSchemeType(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKLUPensionSchemeType'
        public bool GetRowsByFKLUNICode(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKLUNICode(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKLUNICode'
        /// <summary>
        /// Filters on lngFKSection, the same key GetSection uses to look up a section name.
        /// </summary>
        public bool GetRowsByFKSection(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByFKSection(vintFK, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByFKSection'
        /// <summary>
        /// Unlike its neighbours, this method filters on an enum-valued setting rather than a
        /// foreign key. venm is passed through as a plain int, with no check that it is a defined
        /// enum value.
        /// </summary>
        public bool GetRowsByEnumMonthlyPayslipDateSetting(int venm, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.SelectByEnumMonthlyPayslipDateSetting(venm, ref rdtDefaultCompany); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'GetRowsByEnumMonthlyPayslipDateSetting'

        // DeleteRowsParent functions delete all rows from this child table for a 
        // given parent key.  Sends back true if the operation is 
        // successful and false if the operation fails because
        // an SQL exception occurs, or some other exception occurs.
        // The comments that pertain to this function generally apply to 
        // all DeleteRowsParent functions within this class.
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            // Each DeleteRowsBy method below passes its key to the matching data-layer delete
            // unchecked and returns that call's result. No validation or messages are involved.
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKBankAccount(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKBankAccount'
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKLUPayFrequency(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKLUPayFrequency'
        public bool DeleteRowsByFKLUBACSFileFormat(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKLUBACSFileFormat(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKLUBACSFileFormat'
        public bool DeleteRowsByFKLUCHAPSFileFormat(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKLUCHAPSFileFormat(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKLUCHAPSFileFormat'
        public bool DeleteRowsByFKContact(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKContact(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKContact'
        public bool DeleteRowsByFKPayslipReport(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKPayslipReport(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKPayslipReport'
        public bool DeleteRowsByFKTaxDistrict(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKTaxDistrict(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKTaxDistrict'
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKLUPaymentMethod(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKLUPaymentMethod'
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKLUPensionSchemeType(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKLUPensionSchemeType'
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKLUNICode(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKLUNICode'
        public bool DeleteRowsByFKSection(int vintFK)
        {
            bool blnResult = true;
            clsDALDefaultCompany cDAL = new clsDALDefaultCompany();
            try { blnResult = cDAL.DeleteByFKSection(vintFK); }
            catch (SqlException SqlEx) { blnResult = false; throw SqlEx; }
            catch (Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        } // end 'DeleteRowsByFKSection'


        /// <summary>
        /// Copies values from the default row onto the company row, one column at a time by name,
        /// and returns the same company row after changing it in place. A column is copied only
        /// when IsKeyField rejects it as a key and tblCompany has a column of the same name; all
        /// other company columns keep their values. Example: strTaxDistrict and
        /// lngenmMonthlyPayslipDateSetting are copied when present, while lngFKLUPayFrequency and
        /// lngFKSection start with lngFK and are skipped, so those defaults never reach the company
        /// row this way.
        /// </summary>
        public static dstCompany.tblCompanyRow SetDefaultCompanyValuesIgnoringKeys(dstCompany.tblCompanyRow drCompany, dstDefaultCompany.tblDefaultCompanyRow drDefaultCompany)
        {
            foreach (DataColumn dcCol in drDefaultCompany.Table.Columns)
            {
                if (IsKeyField(dcCol.ColumnName) == false)
                {
                    // Columns that exist only on the default table are ignored rather than raising
                    // an error.
                    if (drCompany.Table.Columns.Contains(dcCol.ColumnName))
                    {
                        // Values are copied as stored, DBNull included, through the untyped
                        // indexer. If a value cannot be converted to the company column's type,
                        // this assignment throws and the columns copied so far stay changed.
                        drCompany[dcCol.ColumnName] = drDefaultCompany[dcCol.ColumnName];
                    }
                }
            }
            return drCompany;
        }
        private static bool IsKeyField(string strColumnName)
        {
            // Matching is by case-sensitive prefix, so lngPKDefaultCompany and lngFKContact count
            // as keys, but a column named LngFKContact or intFKContact does not. The lngWPK and
            // lngWFK prefixes are checked alongside lngPK and lngFK.
            return strColumnName.StartsWith("lngWPK") || strColumnName.StartsWith("lngWFK") || strColumnName.StartsWith("lngPK") || strColumnName.StartsWith("lngFK");
        }

        /// <summary>
        /// Reads the default rows, takes the pay frequency key from the first row, and asks
        /// clsLUPayFrequency for its description, writing the result into rstrPayfrequency. If
        /// either lookup returns false, the string is left as the caller passed it and the method
        /// still returns true, so a caller can only detect a miss by presetting the string. An
        /// empty default table makes the first-row index throw, and that exception is thrown on.
        /// </summary>
        public bool GetPayFrequency(ref string rstrPayfrequency)
        {
            var rblnResult = true;
            var ldtrDefaultCompany = new dstDefaultCompany.tblDefaultCompanyDataTable();
            // The class holds no state, so a new instance here behaves the same as calling through
            // this one.
            var cMySelf = new clsDefaultCompany();
            var cLUPayFrequency = new clsLUPayFrequency();
            // The description is collected here first, so rstrPayfrequency changes only after the
            // lookup reports success.
            var strPayFrequency = "";

            try
            {
                //gets default pay frequency
                if (cMySelf.GetDefaultCompanyRows(ref ldtrDefaultCompany))
                {
                    //gets default pay frequency's string value
                    if (cLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, ldtrDefaultCompany[0].lngFKLUPayFrequency)){
                        // Only this assignment touches the caller's string.
                        rstrPayfrequency = strPayFrequency;
                    }
                }
            }
            catch (Exception ex)
            {
                // This single catch covers SqlException as well, since it catches every exception
                // type. The exception is rethrown, so the false set here is never returned.
                rblnResult = false;
                throw ex;
            }

            return rblnResult;
        }

        /// <summary>
        /// Works like GetPayFrequency: it reads the first default row, looks up its lngFKSection
        /// through clsSection, and writes that section's name into rstrSection. When either lookup
        /// returns false, rstrSection is left unchanged and the method still returns true.
        /// </summary>
        public bool GetSection(ref string rstrSection)
        {
            var rblnResult = true;
            var ldtrDefaultCompany = new dstDefaultCompany.tblDefaultCompanyDataTable();
            var cMySelf = new clsDefaultCompany();
            // Receives the section row chosen by the default company's section key. It is filled
            // only when GetSectionRow is reached.
            var ldtrSection = new dstSection.tblSectionDataTable();
            var cSection = new clsSection();

            try
            {
                //gets default company settings
                if (cMySelf.GetDefaultCompanyRows(ref ldtrDefaultCompany))
                {
                    //gets default section's name
                    if (cSection.GetSectionRow(ldtrDefaultCompany[0].lngFKSection, ref ldtrSection))
                    {
                        // Only the first row of each table is read. If either table is empty, the
                        // index throws and the catch below passes the exception on.
                        rstrSection = ldtrSection[0].strSection;
                    }
                }
            }
            catch (Exception ex)
            {
                // As in GetPayFrequency, any exception is rethrown, so this false never reaches
                // the caller.
                rblnResult = false;
                throw ex;
            }

            return rblnResult;
        }
    } // end 'clsDefaultCompany'

} // end 'BRASAVEL'
