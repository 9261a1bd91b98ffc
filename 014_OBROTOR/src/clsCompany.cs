/*
 * Company rows move between callers and the database in typed dstCompany tables and rows. Each
 * read, delete and keyed lookup goes to a QUAVOLIX.clsDALCompany made for that call, and its
 * Boolean comes back unchanged. Inserts and updates first pass clsCompanyValidate, and SaveRow
 * chooses between them by whether lngPKCompany is above zero. Creating a company is a chain of
 * steps: SetCompanyForeignKeys fills the key columns from the default company row and saves new
 * bank account and contact rows. CreateCompanyAndRelatedRecords then saves the company and its
 * portal tables on one transaction, which it commits when each step succeeds.
 * CreateCompanyNoneRows and CreateCompanyCalendarRows seed dependent rows on a transaction the
 * caller passes in, while the remaining helpers answer single questions from one stored company
 * row.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX;

using DraleRix.Generic.Enums;
using DraleRix.Email.Enums;

namespace OBROTOR
{
    /// <summary>
    /// Business-logic wrapper for company (employer) rows. Most members create a
    /// QUAVOLIX.clsDALCompany per call and pass the typed DataTable straight through, so no
    /// state is kept between calls. The overloads that take a SqlConnection and SqlTransaction run
    /// inside a unit of work the caller owns. The others run on their own.
    /// </summary>
    public class clsCompany
    {

        #region Wizard14829  'CompanyClass2' - CompanyFunc1 - Top

        #region GetCompaniesThatHaveInvoicingEnabled
        /// <summary>
        /// Passes the caller's table to SelectCompaniesThatHaveInvoicingEnabled and returns that
        /// call's Boolean as the found flag. The DAL call decides which rows count as invoicing
        /// enabled; this method adds no filter. Any exception is caught only to be thrown again, so
        /// a caller gets either the Boolean or the exception, never a silent false.
        /// </summary>
        public Boolean GetCompaniesThatHaveInvoicingEnabled(ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            #region go to local

            Boolean blnRecordsFound;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            #endregion

            // Wizard34344 start
            try
            {
                blnRecordsFound = objDALCompany.SelectCompaniesThatHaveInvoicingEnabled(ref rdtCompany);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            // Wizard34344 end
            return blnRecordsFound /*return_var*/;
        }
        #endregion


        #region GetCompanyOneDirectorEASet
        /// <summary>
        /// Hands the caller's company table to SelectCompanyOneDirectorEASet and returns its
        /// Boolean. Both catch blocks rethrow, so the false set before each throw never reaches the
        /// caller; a database error arrives as the exception itself.
        /// </summary>
        public Boolean GetCompanyOneDirectorEASet(ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            #region go to local

            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            #endregion

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectCompanyOneDirectorEASet(ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetCompaniesWithNoPassword
        /// <summary>
        /// Unlike most readers here, this one fills a dstxCompaniesWithoutPassword result table
        /// rather than tblCompany, so its columns follow that result set.
        /// GenerateStoreAndEmailPasswordForCompany is the member that writes strEmailPassword, so
        /// companies found here are candidates for that routine. The Boolean comes straight from
        /// SelectCompaniesWithNoPassword.
        /// </summary>
        public Boolean GetCompaniesWithNoPassword(ref dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable rdtCompaniesWithoutPassword)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectCompaniesWithNoPassword(ref rdtCompaniesWithoutPassword);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion

        #region GetStagingDate
        /// <summary>
        /// Reads one company by primary key through GetCompanyRow and copies its dtmDutyStart into
        /// the ref argument. IsCompanyHasStagedAndTalmevikAssessing compares that same column with
        /// today. The returned Boolean is the lookup's result, and the date argument is written
        /// only when a row sits at index 0.
        /// </summary>
        public Boolean GetStagingDate(int vintPKCompany, ref DateTime rdtmStagingDate)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            // This detached row is replaced by the fetched row before it is read, so it never
            // joins dtCompany.
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            clsCompany objCompany = new clsCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                // Rows[0] is read whatever this lookup returned. An unknown key therefore ends in
                // an IndexOutOfRangeException, which the general catch rethrows, so callers see an
                // exception rather than false for a missing company.
                blnReturnValue = objCompany.GetCompanyRow(vintPKCompany, ref dtCompany);

                drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                rdtmStagingDate = drCompany.dtmDutyStart;
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion

        #region GetCompaniesWithNoPasswordByCompanies
        /// <summary>
        /// The company list arrives as a single String and is passed unchanged to
        /// SelectCompaniesWithNoPasswordByCompanies; this method neither parses nor checks its
        /// format. Results are written into a tblCompany table, unlike GetCompaniesWithNoPassword,
        /// which fills its own result type.
        /// </summary>
        public Boolean GetCompaniesWithNoPasswordByCompanies(String vlngPKCompanies, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectCompaniesWithNoPasswordByCompanies(vlngPKCompanies, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetCompanyTaxReference
        /// <summary>
        /// Builds the combined tax reference from two rows: the company row found by key and the
        /// tax district row named by its lngFKTaxDistrict. The result is the district text, a
        /// slash, then the company's strTaxRef. When either row is missing the method returns false
        /// and leaves strReference as the caller passed it.
        /// </summary>
        public Boolean GetCompanyTaxReference(int vlngPKCompany, ref String strReference)
        {
            #region go to local
            Boolean blnReturnValue = true;
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            clsTaxDistrict objTaxDistrict = new clsTaxDistrict();
            dstTaxDistrict.tblTaxDistrictDataTable dtTaxDistrict = new dstTaxDistrict.tblTaxDistrictDataTable();

            #endregion

            //Wizard34344 start
            try
            {
                // The company row is needed first because the district key lives on it; without a
                // company row there is nothing to look up.
                if (objCompany.GetCompanyRow(vlngPKCompany, ref dtCompany))
                {
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];

                    // A company still carrying the 0 district key written by SetRowDefaults is
                    // looked up with key 0 like any other value. The outcome then depends on
                    // whether such a district row exists.
                    if (objTaxDistrict.GetTaxDistrictRow(drCompany.lngFKTaxDistrict, ref dtTaxDistrict))
                    {
                        dstTaxDistrict.tblTaxDistrictRow drTaxDistrict = (dstTaxDistrict.tblTaxDistrictRow)dtTaxDistrict.Rows[0];
                        // For example, a district text "123" and a company strTaxRef "AB456" give
                        // "123/AB456". Neither part is trimmed or checked, so an empty strTaxRef
                        // yields "123/".
                        strReference = drTaxDistrict.strTaxDistrict + "/" + drCompany.strTaxRef;
                    }
                    else
                    {
                        blnReturnValue = false;
                    }
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetCompanyPKFromWPK
        // pass in WPK and it will return local PK
        public static int GetCompanyPKFromWPK(int lngWPKCompany)
        {
            //--custom Start
            int intPKCompany = 0;
            // Static, so callers need no instance; it creates its own clsCompany to run the
            // lookup. It returns 0 when no row carries the given WPK, and the first row's
            // lngPKCompany when several do. For example, a WPK with no matching company gives 0,
            // which callers must treat as not found, since SaveRow reads a key of 0 as a new row.
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            clsCompany objCompany = new clsCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                // GetRowsByWPKCompany fills dtCompany. Only when it reports rows is index 0 read,
                // so an empty result leaves intPKCompany at 0 without an exception.
                if (objCompany.GetRowsByWPKCompany(lngWPKCompany, ref dtCompany))
                {
                    intPKCompany = dtCompany[0].lngPKCompany;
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
            // Wizard34344 end
            return intPKCompany /*return_var*/;
        }
        #endregion

        #region GetCompanyRowsForKeyFields
        /// <summary>
        /// Fills a key-fields view table rather than tblCompany, ordered by the enmOrder value that
        /// is passed through to SelectRowsForKeyFields. The sort itself is applied by the DAL call,
        /// and the Boolean it returns is passed back unchanged.
        /// </summary>
        public Boolean GetCompanyRowsForKeyFields(ref dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, QUAVOLIX.clsEnum.enmCompanyKeyFieldsOrder enmOrder)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectRowsForKeyFields(ref rdtCompany, enmOrder);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion



        #region GetCompanyRowsForKeyFieldsByUser
        /// <summary>
        /// Same key-fields view as GetCompanyRowsForKeyFields, narrowed by the user key instead of
        /// taking an order argument. The user key is forwarded as given, with no check that it is
        /// positive.
        /// </summary>
        public Boolean GetCompanyRowsForKeyFieldsByUser(ref dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, int vlngFKUser)
        {
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();


            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectRowsForKeyFieldsByUser(ref rdtCompany, vlngFKUser);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }


        #endregion


        #region GetCompanyRowsForKeyFieldsByUserAndSection
        // Wizard18384 Start
        public Boolean GetCompanyRowsForKeyFieldsByUserAndSection(ref dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, int vlngFKUser, int intFKSection)
        {
            // Narrows the key-fields view by both the user key and the section key, passed to
            // SelectRowsForKeyFieldsByUserAndSection in that order. Swapping the two int arguments
            // would still compile, so callers must keep user first and section second.
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();


            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectRowsForKeyFieldsByUserAndSection(ref rdtCompany, vlngFKUser, intFKSection);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion

        #region GetCompanyRowsForKeyFieldsBySection
        /// <summary>
        /// Combines the ordering of GetCompanyRowsForKeyFields with a section filter. The section
        /// key comes last in this signature, after enmOrder, unlike the by-user-and-section
        /// overload where it also comes last but follows the user key.
        /// </summary>
        public Boolean GetCompanyRowsForKeyFieldsBySection(ref dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, QUAVOLIX.clsEnum.enmCompanyKeyFieldsOrder enmOrder, int vintFKSection)
        {
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectRowsForKeyFieldsBySection(ref rdtCompany, enmOrder, vintFKSection);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region CreateCompanyNoneRowsForPortalCompany
        /// <summary>
        /// Creates only the general ledger none row for a portal company, where
        /// CreateCompanyNoneRows also adds AE group, payment source, department, division and
        /// location rows. The work runs on the caller's connection and transaction, and nothing
        /// here commits or rolls back, so ending the unit of work stays with the caller.
        /// </summary>
        public Boolean CreateCompanyNoneRowsForPortalCompany(int vintPKCompany, int vintWPKCompany, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            Boolean blnReturnValue = true;
            int intCompanyPK = 0;

            clsGeneralLedger objGeneralLedger = new clsGeneralLedger();
            dstGeneralLedger.tblGeneralLedgerDataTable dtGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();

            try
            {
                // The Boolean from the general ledger insert is the method's whole result; an
                // exception skips the return and reaches the caller after being rethrown.
                blnReturnValue = objGeneralLedger.InsertNoneRow(vintPKCompany, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            finally //clean up
            { }

            return blnReturnValue;
        }
        #endregion

        #region CreateCompanyNoneRows
        /// <summary>
        /// Seeds one none row in each of six dependent tables for the company, all on the caller's
        /// connection and transaction. The AE group and payment source inserts also receive the
        /// WPK; the others get only the local company key. intCompanyPK is shared and overwritten
        /// by each insert, so after the try block it holds whatever the last insert wrote.
        /// </summary>
        public Boolean CreateCompanyNoneRows(int vintPKCompany, int vintWPKCompany, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            Boolean blnReturnValue = true;
            int intCompanyPK = 0;
            
            // The table objects created beside each business object are not passed to the inserts;
            // each InsertNoneRow works from the company keys alone.
            clsAEGroup objAEGroup = new clsAEGroup();
            dstAEGroup.tblAEGroupDataTable dtAEGroup = new dstAEGroup.tblAEGroupDataTable();

            clsPaymentSource objPaymentSource = new clsPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();

            clsDepartment objDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();

            clsDivision objDivision = new clsDivision();
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();

            clsLocation objLocation = new clsLocation();
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();

            clsGeneralLedger objGeneralLedger = new clsGeneralLedger();
            dstGeneralLedger.tblGeneralLedgerDataTable dtGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();

            // The first insert assigns the result and each later one combines with &=, which in C#
            // evaluates both sides for bool. All six inserts therefore run even after one fails,
            // and the result is true only if every one returned true. For example, true, false,
            // then four trues gives false, yet the last four rows are still attempted.
            try
            {
                // associate a new AEGroup with that company
                blnReturnValue = objAEGroup.InsertNoneRow(vintPKCompany, vintWPKCompany, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);

                //associate a new PaymentSource with that company
                blnReturnValue &= objPaymentSource.InsertNoneRow(vintPKCompany, vintWPKCompany, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);

                // Associate a new department with that company
                blnReturnValue &= objDepartment.InsertNoneRow(vintPKCompany, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);

                // Associate a new Division with that company
                blnReturnValue &= objDivision.InsertNoneRow(vintPKCompany, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);

                // Associate a new Location with that company
                blnReturnValue &= objLocation.InsertNoneRow(vintPKCompany, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);

                // Associate a new GL with that company
                blnReturnValue &= objGeneralLedger.InsertNoneRow(vintPKCompany, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
            }
            catch (SqlException ex)
            {
                // Unlike CreateCompanyCalendarRows, a failure here does not roll back; the
                // caller's transaction stays open for the caller to end.
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            finally //clean up
            { }


            return blnReturnValue;
        }
        #endregion

        #region CreateCompanyCalendarRows
        /// <summary>
        /// Seeds a company's pay calendar on the caller's transaction: weekly, two-weekly and
        /// four-weekly rows generated from dates on the default company row, then monthly rows
        /// derived from period months for one tax year. The weekly kinds follow the same order:
        /// read the two dates, generate a table for this company, then save each row. An exception
        /// rolls back the caller's transaction before rethrowing.
        /// </summary>
        public Boolean CreateCompanyCalendarRows(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
           
            Boolean blnReturnValue = true;

            // The tax year name is set to a fixed literal inside the try block before the lookup,
            // so every company created through this method gets months for that one tax year.
            String strTaxYearName = "";
            int intPKLocalTaxYear = 0;
            // One key variable receives the key from every SaveRow below; its value after the
            // loops is only the last saved row's key.
            int intCompanyPK = 0;



            clsPeriodWeek objPeriodWeek = new clsPeriodWeek();
            dstPeriodWeek.tblPeriodWeekDataTable dtPeriodWeek = new dstPeriodWeek.tblPeriodWeekDataTable();

            clsPeriodMonth objPeriodMonth = new clsPeriodMonth();
            dstPeriodMonth.tblPeriodMonthDataTable dtPeriodMonth = new dstPeriodMonth.tblPeriodMonthDataTable();

            clsLUTaxYear objLUTaxYear = new clsLUTaxYear();
            dstLUTaxYear.tblLUTaxYearDataTable dtLUTaxYear = new dstLUTaxYear.tblLUTaxYearDataTable();


            clsDefaultCompany objDefaultCompany = new clsDefaultCompany();
            dstDefaultCompany.tblDefaultCompanyDataTable dtDefaultCompany = new dstDefaultCompany.tblDefaultCompanyDataTable();
            dstDefaultCompany.tblDefaultCompanyRow drDefaultCompany;
        

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            try
            {
                // associate the TaxMonths for this company
                strTaxYearName = "2016-2017";

                // Yields the local tax-year key used at the end for the monthly rows. Its Boolean
                // is overwritten by the next lookup, so a failed tax-year lookup does not by
                // itself stop the run.
                blnReturnValue = objLUTaxYear.GetPKFromTaxYearName(ref dtLUTaxYear, strTaxYearName, ref intPKLocalTaxYear);
                DateTime dtmFirstWeeklyPayslipDate;
                DateTime dtmFirstWeeklyPayPeriodEndDate;
                DateTime dtmFirstTwoWeeklyPayslipDate;
                DateTime dtmFirstTwoWeeklyPayPeriodEndDate;
                DateTime dtmFirstFourWeeklyPayslipDate;
                DateTime dtmFirstFourWeeklyPayPeriodEndDate;
                DateTime dtmFirstMonthlyPayslipDate;
                DateTime dtmFirstMonthlyPayPeriodEndDate;
                // With no default company row, nothing is generated or saved and the method
                // returns false. The caller's transaction is left untouched in that case.
                blnReturnValue = objDefaultCompany.GetDefaultCompanyRows(ref dtDefaultCompany);
                if (blnReturnValue)
                {
                    // Only the first default row is used as the template for all four calendars.
                    drDefaultCompany = (dstDefaultCompany.tblDefaultCompanyRow)dtDefaultCompany.Rows[0];

                    dtmFirstWeeklyPayslipDate = drDefaultCompany.dtmFirstWeeklyPayslipDate;
                    dtmFirstWeeklyPayPeriodEndDate = drDefaultCompany.dtmFirstWeeklyPayPeriodEndDate;
                    // GenerateTaxWeeks fills dtCompanyWeek in memory from the first payslip date
                    // and first period-end date; nothing is written until the loop below saves
                    // each row.
                    blnReturnValue = objCompanyWeek.GenerateTaxWeeks(dtmFirstWeeklyPayslipDate, dtmFirstWeeklyPayPeriodEndDate, ref dtCompanyWeek, vintPKCompany);

                    foreach (dstCompanyWeek.tblCompanyWeekRow drCompanyWeek in dtCompanyWeek.Rows)
                    {
                        // Each generated week is saved on the caller's connection and transaction,
                        // one row at a time. The Boolean from SaveRow is not folded into
                        // blnReturnValue, so the method's result tracks the Generate and
                        // CreateDefault calls rather than these saves.
                        objCompanyWeek.SaveRow(drCompanyWeek, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    }

                    dtmFirstTwoWeeklyPayslipDate = drDefaultCompany.dtmFirstTwoWeeklyPayslipDate;
                    dtmFirstTwoWeeklyPayPeriodEndDate = drDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDate;
                    // Two-weekly rows follow the same pattern with their own pair of dates. This
                    // assignment replaces the weekly generation result.
                    blnReturnValue = objCompanyTwoWeek.GenerateTaxTwoWeeks(dtmFirstTwoWeeklyPayslipDate, dtmFirstTwoWeeklyPayPeriodEndDate, ref dtCompanyTwoWeek, vintPKCompany);

                    foreach (dstCompanyTwoWeek.tblCompanyTwoWeekRow drCompanyTwoWeek in dtCompanyTwoWeek.Rows)
                    {
                        objCompanyTwoWeek.SaveRow(drCompanyTwoWeek, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    }

                    dtmFirstFourWeeklyPayslipDate = drDefaultCompany.dtmFirstFourWeeklyPayslipDate;
                    dtmFirstFourWeeklyPayPeriodEndDate = drDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDate;
                    // Four-weekly generation likewise replaces the earlier result; only the final
                    // assignment in this block decides what the method returns.
                    blnReturnValue = objCompanyFourWeek.GenerateTaxFourWeeks(dtmFirstFourWeeklyPayslipDate, dtmFirstFourWeeklyPayPeriodEndDate, ref dtCompanyFourWeek, vintPKCompany);

                    foreach (dstCompanyFourWeek.tblCompanyFourWeekRow drCompanyFourWeek in dtCompanyFourWeek.Rows)
                    {
                        objCompanyFourWeek.SaveRow(drCompanyFourWeek, ref intCompanyPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    }

                    dtmFirstMonthlyPayslipDate = drDefaultCompany.dtmFirstMonthlyPayslipDate;
                    dtmFirstMonthlyPayPeriodEndDate = drDefaultCompany.dtmFirstMonthlyPayPeriodEndDate;
                    // Monthly rows are created by CreateDefaultTaxMonthsFromPeriodMonths from the
                    // tax-year key found at the start, on the same connection and transaction.
                    // When the default row exists, this call's Boolean is what the method returns.
                    blnReturnValue = objCompanyMonth.CreateDefaultTaxMonthsFromPeriodMonths(intPKLocalTaxYear, vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                }
            }
            catch (SqlException ex)
            {
                // Rolls back the caller's transaction before rethrowing. Once a SqlTransaction has
                // been rolled back, a further Commit or Rollback from the caller throws
                // InvalidOperationException, so the caller must not end it again.
                rtrnCompany.Rollback();
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Any other exception takes the same path: rollback first, then rethrow, leaving
                // the caller's transaction already finished.
                rtrnCompany.Rollback();
                blnReturnValue = false;
                throw ex;
            }
            finally //clean up
            { }



        
            return blnReturnValue;
        }
        #endregion


        #region SetCompanyForeignKeys
         
        /// <summary>
        /// Prepares a new company row before its first save. It copies the defaults for pay
        /// frequency, BACS format, payslip report, tax district, section, payment method and NI
        /// code from the first default company row. It also creates two bank accounts and a
        /// contact, writes their keys into the row, and zeroes the RTI log, pension and bureau
        /// keys. rdrCompany.strCompanyName must already be set, because both bank accounts are
        /// named after it.
        /// </summary>
        public Boolean SetCompanyForeignKeys(ref dstCompany.tblCompanyRow rdrCompany)
        {
            // Messages from the bank account and contact saves collect in this local list. The
            // method takes no message list, so the caller never sees them.
            List<clsBLLMessage> rlsBLLMessage = new List<clsBLLMessage>();
            Boolean blnReturnValue = true;

            clsDefaultCompany objDefaultCompany = new clsDefaultCompany();
            dstDefaultCompany.tblDefaultCompanyDataTable dtDefaultCompany = new dstDefaultCompany.tblDefaultCompanyDataTable();
            dstDefaultCompany.tblDefaultCompanyRow drDefaultCompany;

            clsLUBank objLUBank = new clsLUBank();
            dstLUBank.tblLUBankDataTable dtLUBank = new dstLUBank.tblLUBankDataTable();

            clsBankAccount objBankAccount = new clsBankAccount();
            dstBankAccount.tblBankAccountDataTable dtBankAccount = new dstBankAccount.tblBankAccountDataTable();
            dstBankAccount.tblBankAccountRow drBankAccount;

            // Wizard34037 Start - BACSBankAccount
            clsBankAccount objBACSBankAccount = new clsBankAccount();
            dstBankAccount.tblBankAccountDataTable dtBACSBankAccount = new dstBankAccount.tblBankAccountDataTable();
            dstBankAccount.tblBankAccountRow drBACSBankAccount;
            // Wizard34037 End - BACSBankAccount

            clsLUTitle objLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable dtLUTitle = new dstLUTitle.tblLUTitleDataTable();

            clsContact objContact = new clsContact();
            dstContact.tblContactDataTable dtContact = new dstContact.tblContactDataTable();
            dstContact.tblContactRow drContact;

            int intFKLUPayFrequency = 0;
            int intFKLUBACSFileFormat = 0;
            int intFKContact = 0;
            int intFKPayslipReport = 0;
            int intFKTaxDistrict = 0;
            int intFKSection = 0;
            int intFKCompanyExtension = 0;
            int intFKLUPaymentMethod = 0;
            int intFKLUNICode = 0;

            int intFKBankAccount = 0;
            int intPKBankAccount = 0;
            int intLUBankPK = 0;
            int intFKTitle = 0;
            int intFKBACSBankAccount = 0; // Wizard34037 - BACSBankAccount
            // Wizard34037 - HMRCBankAccount Start
            int intFKHMRCBankAccount = 0;
            // Wizard34037 - HMRCBankAccount End
            int intFKContactExtension = 0;


            // Wizard15011 Start
            int intFKAdditionDeductionForiegnTax = 0;
            // Wizard15011 End
            
            // Wizard22913 Start
            int intFKAEPensionSchemeType = 0;
            // Wizard22913 End
            
            try
            {
                
                // Get the default company row
                blnReturnValue = objDefaultCompany.GetDefaultCompanyRows(ref dtDefaultCompany);
                // If no default row comes back, every key read from it stays 0 and the flow still
                // goes on to create the bank accounts and contact. blnReturnValue is later
                // overwritten by the bank and title lookups, so the method's result ends as the
                // "Mr" title lookup's result.
                if (blnReturnValue)
                {
                    drDefaultCompany = (dstDefaultCompany.tblDefaultCompanyRow)dtDefaultCompany.Rows[0];
                    intFKLUPayFrequency = drDefaultCompany.lngFKLUPayFrequency;
                    intFKLUBACSFileFormat = drDefaultCompany.lngFKLUBACSFileFormat;
                    // The company-extension key takes the default row's lngFKContact value. The
                    // company's own lngFKContact is set separately, from the contact saved below.
                    intFKCompanyExtension = drDefaultCompany.lngFKContact;
                    intFKPayslipReport = drDefaultCompany.lngFKPayslipReport;
                    intFKTaxDistrict = drDefaultCompany.lngFKTaxDistrict;
                    intFKSection = drDefaultCompany.lngFKSection;
                    intFKLUPaymentMethod = drDefaultCompany.lngFKLUPaymentMethod;
                    intFKLUNICode = drDefaultCompany.lngFKLUNICode;
                }

                // look up the PK value for the lookup_u data
                blnReturnValue = objLUBank.GetPKFromBankName(ref dtLUBank, "(None)", ref intLUBankPK);
                //--create the default bank account for this company
                drBankAccount = (dstBankAccount.tblBankAccountRow)dtBankAccount.NewRow();
                // The account points at the lookup bank found under the name "(None)". If that
                // lookup failed, intLUBankPK stays 0 and the account is saved with bank key 0.
                drBankAccount.lngFKLUBank = intLUBankPK;
                drBankAccount.strBankAccountName = rdrCompany.strCompanyName;
                // This SaveRow overload takes no connection or transaction argument, so the
                // transaction opened later by CreateCompanyAndRelatedRecords is not handed to it.
                // Its key comes back through intPKBankAccount.
                objBankAccount.SaveRow(drBankAccount, ref intPKBankAccount, ref rlsBLLMessage);
                // Copies the first account's new key so it can be written to lngFKBankAccount on
                // the company row further down.
                intFKBankAccount = intPKBankAccount;

                // Start Wizard34037 BACSBankAccount/HMRCBankAccount
                drBACSBankAccount = (dstBankAccount.tblBankAccountRow)dtBankAccount.NewRow();
                // A second account is built the same way, with the same lookup bank and the same
                // company name, and its key goes into intFKBACSBankAccount.
                drBACSBankAccount.lngFKLUBank = intLUBankPK;
                drBACSBankAccount.strBankAccountName = rdrCompany.strCompanyName;
                objBankAccount.SaveRow(drBACSBankAccount, ref intFKBACSBankAccount, ref rlsBLLMessage);

                // The HMRC bank account key is set to the main bank account saved first, not to
                // the second account saved just above.
                intFKHMRCBankAccount = intPKBankAccount;
                // End Wizard34037 BACSBankAccount/HMRCBankAccount

                // look up the PK value for the lookup title data
                blnReturnValue = objLUTitle.GetPKFromTitleName(ref dtLUTitle, "Mr", ref intFKTitle);
                // Create the mastercontact
                drContact = (dstContact.tblContactRow)dtContact.NewRow();
                // Only the title key is set on the new contact before saving; the contact's other
                // columns keep what NewRow gave them.
                drContact.lngFKLUTitle = intFKTitle;

                // The contact is saved without a connection or transaction argument, and its new
                // key becomes the company's lngFKContact.
                objContact.SaveRow(drContact, ref intFKContactExtension, ref rlsBLLMessage);
                intFKContact = intFKContactExtension;

                // From here the gathered keys are written onto the caller's row, which is passed
                // by ref so the caller sees them. Running SetRowDefaults on this row afterwards
                // would zero these key columns again.
                rdrCompany.lngFKBankAccount = intFKBankAccount;
                
                rdrCompany.lngFKLUPayFrequency = intFKLUPayFrequency;
                rdrCompany.lngFKLUBACSFileFormat = intFKLUBACSFileFormat;
                rdrCompany.lngFKContact = intFKContact;
                rdrCompany.lngFKPayslipReport = intFKPayslipReport;
                rdrCompany.lngFKTaxDistrict = intFKTaxDistrict;
                rdrCompany.lngFKSection = intFKSection;
                rdrCompany.lngFKCompanyExtension = intFKCompanyExtension;
                // The RTI log, pension scheme type, pension fund and bureau contact keys are set
                // to 0 here regardless of the default row.
                rdrCompany.lngFKRTILog = 0;
                rdrCompany.lngFKLUPaymentMethod = intFKLUPaymentMethod;
                rdrCompany.lngFKLUPensionSchemeType = 0;
                rdrCompany.lngFKPensionFund = 0;
                rdrCompany.lngFKContactBureau = 0;
                rdrCompany.lngFKLUNICode = intFKLUNICode;
                // These two locals are initialised to 0 and never reassigned, so both columns
                // always receive 0 from this method.
                rdrCompany.lngFKAdditionDeductionForiegnTax = intFKAdditionDeductionForiegnTax;
                rdrCompany.lngFKAEPensionSchemeType = intFKAEPensionSchemeType;
                // Wizard34037
                rdrCompany.lngFKBankAccountHMRC = intFKHMRCBankAccount;
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue /*return_var*/;
        }

        #endregion

        #region GetCompanyEmailDeliveryMethod
        /// <summary>
        /// Reads the company row by key and converts its stored lngEmailDeliveryMethodEnum into the
        /// EmailDeliveryMethod enum. It returns true whenever no exception occurs; an unknown key
        /// surfaces as an exception, not as false.
        /// </summary>
        public Boolean GetCompanyEmailDeliveryMethod(int vintPKCompany, ref EmailDeliveryMethod renmEmailDeliveryMethod)
        {
            Boolean blnReturnValue = false;
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();


            try
            {
                 // The lookup's Boolean is discarded; Rows[0] below throws
                 // IndexOutOfRangeException when nothing was found.
                 objCompany.GetCompanyRow(vintPKCompany, ref dtCompany);

                 dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];


                 // A C# cast from int to an enum accepts any value, even one with no named member,
                 // so an out-of-range stored number passes through unchecked. SetRowDefaults
                 // stores 0, so a default row yields the member whose value is 0, if one exists.
                 renmEmailDeliveryMethod = (EmailDeliveryMethod)drCompany.lngEmailDeliveryMethodEnum;
                 blnReturnValue = true;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturnValue;
        }
       #endregion

        #region GetenmPRPDefinitionFromPRPalignedToTaxperiod
       
        /// <summary>
        /// Maps a Boolean to a period-definition number with no lookup or database call; only the
        /// ref int is written.
        /// </summary>
        public Boolean GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref int rlngenmPRPDefinition,
       Boolean vblnPRPalignedToTaxperiod)
        {
        Boolean blnReturnValue = false;
         
            //Return TAXPERIOD = 3  if True; Return PAYPERIOD = 2 if False
        try
        {

            // A company row left at SetRowDefaults has blnPRPalignedToTaxperiod false, which leads
            // to the else branch.
            if (vblnPRPalignedToTaxperiod)
            {
                rlngenmPRPDefinition = 3;
            }
            else
            {
                rlngenmPRPDefinition = 2;
            }


        }
        catch (Exception ex)
        {
            throw ex;
        }
        return blnReturnValue;
        }

        #endregion

        #region GetCompaniesBasedOnSelection

        /// <summary>
        /// Picks one of three loaders from the selection's type: All loads every company, Section
        /// loads those in vobjSelection.lngFKSection, and any other type loads the listed primary
        /// keys. This method has no try/catch of its own; exceptions rethrown by the helpers reach
        /// the caller directly.
        /// </summary>
        public Boolean GetCompaniesBasedOnSelection(ref dstCompany.tblCompanyDataTable rdtCompany, DraleRix.Payroll.clsSelectionGlobalReport vobjSelection)
        {
            Boolean blnReturnValue = true;

            // Determine if All selected or getting for a specific section or company
            if (vobjSelection.enmGlobalSelectionType == GlobalSelectionType.All)
            {
                // Only this path hands rdtCompany itself to the DAL; the other two fill a scratch
                // table and copy rows across.
                blnReturnValue = GetAllCompanies(ref rdtCompany);
            }
            else if (vobjSelection.enmGlobalSelectionType == GlobalSelectionType.Section)
            {
                // For example, a Section selection with lngFKSection 4 loads the companies for
                // section 4 and appends them to whatever rdtCompany already holds.
                blnReturnValue = GetAllCompaniesInSection(ref rdtCompany, vobjSelection);
            }
            else
            {
                // Any selection type other than All and Section lands here, so a new enum member
                // would be treated as a company list.
                blnReturnValue = GetAllSelectedCompanies(ref rdtCompany, vobjSelection);
            }

            return blnReturnValue;
        }

        //--load all companies into the company table
        private Boolean GetAllCompanies(ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Delegates to GetCompanyRows on a new clsCompany instance; the instance holds no
            // state, so this is the same as calling the member directly.
            Boolean blnReturnValue = true;

            clsCompany objCompany = new clsCompany();

            try
            {
                blnReturnValue = objCompany.GetCompanyRows(ref rdtCompany);
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Reads the section's companies into a separate table and copies each row into rdtCompany.
        /// Rows already in rdtCompany are kept, so repeated calls append.
        /// </summary>
        private Boolean GetAllCompaniesInSection(ref dstCompany.tblCompanyDataTable rdtCompany, DraleRix.Payroll.clsSelectionGlobalReport vobjSelection)
        {
            Boolean blnReturnValue = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                //--get the rows for all the companies in the section
                blnReturnValue = objCompany.GetRowsByFKSection(vobjSelection.lngFKSection, ref dtCompany);

                //--Add them to the company datatable
                if (blnReturnValue)
                {
                    // Rows.Add with ItemArray builds a new row from the values. Adding the DataRow
                    // itself would throw ArgumentException, because a row already belongs to
                    // dtCompany and cannot join a second table.
                    foreach (dstCompany.tblCompanyRow drCompany in dtCompany.Rows)
                        rdtCompany.Rows.Add(drCompany.ItemArray);
                }
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Looks up each selected primary key in turn and appends the found rows to rdtCompany. The
        /// returned Boolean is overwritten on every pass, so it reports only the last key's lookup.
        /// For example, keys 5 and 9 where only 5 exists add one row but return false.
        /// </summary>
        private Boolean GetAllSelectedCompanies(ref dstCompany.tblCompanyDataTable rdtCompany, DraleRix.Payroll.clsSelectionGlobalReport vobjSelection)
        {
            Boolean blnReturnValue = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                // An empty key list skips the loop and returns true with nothing added.
                foreach (int intTemp in vobjSelection.intCompanyPKs)
                {
                    //--get the company row
                    blnReturnValue = objCompany.GetCompanyRow(intTemp, ref dtCompany);

                    //--add it to the company datatable
                    if (blnReturnValue)
                        rdtCompany.Rows.Add(dtCompany[0].ItemArray);

                    //--clear the datatable so we only get 1 company at a time
                    dtCompany.Clear();
                }
            }
            catch (Exception ex)
            {
                // An exception part way through the list leaves the rows already appended in
                // rdtCompany when it propagates.
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        #endregion


        // Added for INT001 Start

        #region GetCompaniesThatHaveStaged
        public Boolean GetCompaniesThatHaveStaged(ref dstCompany.tblCompanyDataTable rdtCompany)
        {

            // Passes the caller's table to SelectCompaniesThatHaveStaged; which companies count as
            // staged is decided by that call. The in-memory test for a single row is
            // IsCompanyHasStagedAndTalmevikAssessing, which also requires the assessing flag.
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();


            try
            {
                blnReturnValue = objDALCompany.SelectCompaniesThatHaveStaged(ref rdtCompany);
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
        #endregion

        #region GetCompaniesThatHaveActivities
        /// <summary>
        /// Returns the Boolean from SelectCompaniesThatHaveActivities after it fills the caller's
        /// table. Only a general catch is present here, so SqlException and other exceptions go
        /// through the same rethrow.
        /// </summary>
        public Boolean GetCompaniesThatHaveActivities(ref dstCompany.tblCompanyDataTable rdtCompany)
        {

            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();


            try
            {
                blnReturnValue = objDALCompany.SelectCompaniesThatHaveActivities(ref rdtCompany);
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
        #endregion

        #region IsCompanyHasEmployees
        /// <summary>
        /// Loads all employee rows for the company key and answers true only when EmployeeCount
        /// finds at least one of type Employee. The result of GetRowsByFKCompany is ignored, so a
        /// failed load just leaves the table empty and gives false.
        /// </summary>
        public Boolean IsCompanyHasEmployees(int vintPKCompany)
        {
            Boolean blnReturnValue = true;

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee objEmployee = new clsEmployee();


            try
            {
                objEmployee.GetRowsByFKCompany(vintPKCompany, ref dtEmployee);


                // Other employee types are not counted. For example, a company whose three rows
                // are all of another type returns false.
                if (objEmployee.EmployeeCount(dtEmployee, DraleRix.Payroll.Enums.EmployeeType.Employee) > 0)
                {
                    blnReturnValue = true;
                }
                else
                {
                    blnReturnValue = false;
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

            return blnReturnValue;
        }


        /// <summary>
        /// Same test as the key overload, taking the key from vdrCompany.lngPKCompany. The row's
        /// other columns are not used, and employees are still read from the database.
        /// </summary>
        public Boolean IsCompanyHasEmployees(dstCompany.tblCompanyRow vdrCompany)
        {
            Boolean blnReturnValue = true;

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee objEmployee = new clsEmployee();


            try
            {
                objEmployee.GetRowsByFKCompany(vdrCompany.lngPKCompany, ref dtEmployee);


                if (objEmployee.EmployeeCount(dtEmployee, DraleRix.Payroll.Enums.EmployeeType.Employee) > 0)
                {
                    blnReturnValue = true;
                }
                else
                {
                    blnReturnValue = false;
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

            return blnReturnValue;
        }
        #endregion

        // Added for INT001 End

        #region IsCompanyHasStagedAndTalmevikAssessing
        public Boolean IsCompanyHasStagedAndTalmevikAssessing(int vintPKCompany)
        {
            // Reads the company straight through clsDALCompany.SelectRow rather than
            // GetCompanyRow, then applies the same test as the row overload. dtCompany[0] throws
            // when the key has no row, so an unknown company surfaces as an exception.
            Boolean blnReturnValue = true;

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();


            try
            {
                objDALCompany.SelectRow(vintPKCompany, ref dtCompany);

                // DateTime.Today is midnight, and the comparison includes dtmDutyStart's time
                // part. If dtmDutyStart is today at 09:00, Today is earlier and the result is
                // false until tomorrow, while a duty start of today at midnight gives true. Both
                // conditions must hold, so blnAllowTalmevikToAssessWorkers false gives false
                // whatever the date.
                if (DateTime.Today.Date >= dtCompany[0].dtmDutyStart && dtCompany[0].blnAllowTalmevikToAssessWorkers)
                {
                    blnReturnValue = true;
                }
                else
                {
                    blnReturnValue = false;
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

            return blnReturnValue;
        }


        /// <summary>
        /// No database call here: the test runs on the row the caller supplies, so its outcome
        /// depends on how fresh that row is.
        /// </summary>
        public Boolean IsCompanyHasStagedAndTalmevikAssessing(dstCompany.tblCompanyRow vdrCompany)
        {
            Boolean blnReturnValue = true;

         
            try
            {

                if (DateTime.Today.Date >= vdrCompany.dtmDutyStart && vdrCompany.blnAllowTalmevikToAssessWorkers)
                {
                    blnReturnValue = true;
                }
                else
                {
                    blnReturnValue = false;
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

            return blnReturnValue;
        }

        #endregion

        #region GetEmploymentAllowanceTotals
        /// <summary>
        /// Forwards the start and end periods and the user key to SelectEmploymentAllowanceTotals
        /// and returns its Boolean. The range is not checked here, so a start after the end is
        /// passed through as given.
        /// </summary>
        public Boolean GetEmploymentAllowanceTotals(ref dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable rdtEmploymentAllowanceTotals, Int32 vintStartPeriod, Int32 vintEndPeriod, Int32 vintFKUser)
        {
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectEmploymentAllowanceTotals(ref rdtEmploymentAllowanceTotals, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion

        #region GetSubContractorTotalsUsingtblSelectionKey
        /// <summary>
        /// Same period and user arguments as GetEmploymentAllowanceTotals, but fills the
        /// subcontractor totals result table through SelectSubContractorTotalsUsingtblSelectionKey.
        /// </summary>
        public Boolean GetSubContractorTotalsUsingtblSelectionKey(ref dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, Int32 vintStartPeriod, Int32 vintEndPeriod, Int32 vintFKUser)
        {
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectSubContractorTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion



        #region GetIRPaymentsTotalsUsingtblSelectionKey
        /// <summary>
        /// Takes the whole IR remittance selection object instead of separate periods and user, and
        /// passes it to SelectIRPaymentsTotalsUsingtblSelectionKey unchanged. The ref table is
        /// named for subcontractor totals but is typed for IR payment totals.
        /// </summary>
        public Boolean GetIRPaymentsTotalsUsingtblSelectionKey(ref dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, DraleRix.Payroll.clsSelectionIRRemittance vobjSelection)
        {
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectIRPaymentsTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vobjSelection);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion

        #region GenerateStoreAndEmailPasswordForCompany
        // Pass vblnEmail = false if you just want a new password and dont want it emailed (used for batch processing)
        // just pass true if you want it sent straight away
        public Boolean GenerateStoreAndEmailPasswordForCompany(int intPKCompany, Boolean vblnEmail, ref List<clsBLLMessage> rlsBLLMessage)
        {


            // Generates an eight-character password, stores it on the company row through SaveRow
            // and, when vblnEmail is true, sends it to the row's strEmailAddress. With vblnEmail
            // true the method returns the email result; with vblnEmail false it returns true once
            // the save succeeds.
            Boolean blnReturnValue = true;
            String strPassword = "";
            
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            int intRowChanged=0;

            try
            {
                // get a new password for this company
                strPassword = DraleRix.Generic.clsEncryption.GenerateSimplePasword(8);

                // The password is generated before this lookup, so a missing company still
                // consumes one generation but stores nothing.
                if (objCompany.GetCompanyRow(intPKCompany, ref dtCompany))
                {
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];

                    // store the new password in the company
                    drCompany.strEmailPassword = strPassword;
                    // The fetched row has a positive lngPKCompany, so SaveRow takes the update
                    // path, which runs clsCompanyValidate first. A row that fails validation
                    // returns false, its messages stay in rlsBLLMessage, and no email goes out.
                    if(objCompany.SaveRow(drCompany, ref intRowChanged, ref rlsBLLMessage))
                    {
                        // send the email if requested
                        if (vblnEmail)
                        {
                            // The email is sent only after the new password is saved, so a send
                            // failure leaves the stored password changed while the method returns
                            // false.
                            blnReturnValue = OBROTOR.Functions.clsEmail.SendReportPassword(intPKCompany, drCompany.strEmailAddress, strPassword, ref rlsBLLMessage);
                        }
                    }
                    else
                    {
                        blnReturnValue = false;
                    }                    
                }
                else
                {
                    blnReturnValue = false;
                    // Only the missing-company case adds a message here; save and email failures
                    // rely on the messages their own calls add.
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to locate company", clsEnum.enmMessageType.Critical));
                }                
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturnValue;
        }
        #endregion

        #region CreateCompanyAndRelatedRecords
        /// <summary>
        /// Created When A Portal Client Registration has been Accepted and needs to be created as a company
        /// </summary>
        /// <param name="drCompany"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public Boolean CreateCompanyAndRelatedRecords(ref dstCompany.tblCompanyRow drCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Opens a connection and a transaction, fills the keys with SetCompanyForeignKeys,
            // saves the company on the transaction, then saves the portal-related tables with the
            // new key and the row's WPK. The transaction is committed only when all three succeed,
            // and only then does the method return true and write the new key into
            // drCompany.lngPKCompany.
            Boolean blnReturnValue = false;

            clsPortalCompany objPortalCompany = new clsPortalCompany();
            clsCompany objCompany = new clsCompany();
            clsConnection objConnection = new clsConnection();

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            string con = "";
            SqlTransaction trnCompany = null;
            int intWTaxPK = 0;

            


            try
            {
                
                // The connection string is read from clsConnection for each call; this method
                // opens and closes its own connection instead of taking one from the caller.
                objConnection.GetConnectionString(ref con);
                SqlConnection cnn = new SqlConnection(con);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                // Every later write on this path uses this transaction, except the bank account
                // and contact saves inside SetCompanyForeignKeys, whose calls take no transaction.
                trnCompany = cnn.BeginTransaction();
                cmd.Transaction = trnCompany;


                // SetCompanyForeignKeys receives the row by ref and writes its key columns before
                // the save, so the company row is stored with the new bank account and contact
                // keys.
                if (objCompany.SetCompanyForeignKeys(ref drCompany))
                {
                    // If drCompany already had a positive lngPKCompany, SaveRow would update
                    // instead of insert and intWTaxPK would stay 0. That 0 would then reach the
                    // portal save and lngPKCompany.
                    if (objCompany.SaveRow(drCompany, ref intWTaxPK, ref rlsBLLMessage, ref cnn, ref trnCompany))
                    {
                        // The portal tables are keyed by the new local company key and the portal
                        // WPK already on the row.
                        if (objPortalCompany.SavePortalCompanyRelatedTables(intWTaxPK, drCompany.lngWPKCompany, ref rlsBLLMessage, ref cnn, ref trnCompany))
                        {
                            // The key is written back only after the portal save succeeds, just
                            // before the commit, so on the failure paths the caller's row keeps
                            // its old key.
                            drCompany.lngPKCompany = intWTaxPK;
                            trnCompany.Commit();
                            blnReturnValue = true;
                        }
                    }
                    else
                    {
                        // A failed company save rolls back here; drCompany keeps the keys
                        // SetCompanyForeignKeys wrote even though the company row itself was not
                        // stored.
                        trnCompany.Rollback();
                        blnReturnValue = false;
                    }
                }
                
                cnn.Close();
            }
            catch (SqlException ex)
            {
                // The rollback runs before the rethrow so that writes made on this connection's
                // transaction are not committed.
                trnCompany.Rollback();
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                trnCompany.Rollback();
                blnReturnValue = false;
                throw ex;
            }
            finally //clean up
            { }



            return blnReturnValue;
            
        }
        #endregion


        #endregion Wizard14645  'CompanyClass2' - CompanyFunc1 - Top 

        #region Wizard14645  'CompanyClass2' - CompanyFunc2 - Bottom

        #region SetRowDefaults
        /// <summary>
        /// Sets each column listed below to a neutral value: 0 for numbers and keys, "" for text,
        /// false for flags, an empty byte array for the logo and
        /// clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. lngPKCompany is not among them, so
        /// whether a later SaveRow inserts or updates depends on the key the row already has. It
        /// returns true unless an assignment throws.
        /// </summary>
        public Boolean SetRowDefaults(ref dstCompany.tblCompanyRow rdrCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            //--custom end

            // Wizard34344 start
            try
            {
                // These key columns are the ones SetCompanyForeignKeys fills in, so running
                // SetRowDefaults after it would reset them to 0.
                rdrCompany.lngFKBankAccount = 0;
                rdrCompany.lngFKLUPayFrequency = 0;
                rdrCompany.lngFKLUBACSFileFormat = 0;
                rdrCompany.lngFKContact = 0;
                rdrCompany.lngFKPayslipReport = 0;
                rdrCompany.strGLCode = "";
                // GL code lengths and positions all start at 0, so a new company has no segment
                // layout until they are set.
                rdrCompany.lngGLCodeCompanyLength = 0;
                rdrCompany.lngGLCodeDivisionLength = 0;
                rdrCompany.lngGLCodeDepartmentLength = 0;
                rdrCompany.lngGLCodeLocationLength = 0;
                rdrCompany.lngGLCodeEventLength = 0;
                rdrCompany.lngGLCodeCompanyPosition = 0;
                rdrCompany.lngGLCodeDivisionPosition = 0;
                rdrCompany.lngGLCodeDepartmentPosition = 0;
                rdrCompany.lngGLCodeLocationPosition = 0;
                rdrCompany.lngGLCodeEventPosition = 0;
                rdrCompany.strVPCompanyRef = "";
                // SetCompanyForeignKeys names both new bank accounts after strCompanyName, so the
                // name has to be filled in after this reset and before that call.
                rdrCompany.strCompanyName = "";
                rdrCompany.strAddress1 = "";
                rdrCompany.strAddress2 = "";
                rdrCompany.strAddress3 = "";
                rdrCompany.strAddress4 = "";
                rdrCompany.strPostcode = "";
                rdrCompany.strCountry = "";
                rdrCompany.strPhoneNumber = "";
                rdrCompany.strTaxRef = "";
                rdrCompany.strAutoPayRef = "";
                rdrCompany.strAutoPayAcNo = "";
                rdrCompany.strAutoPayCustomerNumber = "";
                rdrCompany.blnDepartment = false;
                rdrCompany.blnDivision = false;
                rdrCompany.blnLocation = false;
                rdrCompany.lngViewByDepartment = 0;
                rdrCompany.lngViewByDivision = 0;
                rdrCompany.lngViewByLocation = 0;
                rdrCompany.lngNICMethod = 0;
                rdrCompany.lngCalculationType = 0;
                rdrCompany.blnSERelief = false;
                rdrCompany.blnForenamesOnPayslip = false;
                rdrCompany.blnDisplayForenames = false;
                rdrCompany.blnShowPayMethod = false;
                rdrCompany.blnPrintZeroNetPay = false;
                rdrCompany.strEOYPermit = "";
                rdrCompany.dblRounding = 0;
                rdrCompany.lngStaffNoLength = 0;
                rdrCompany.blnPayPeriodsAccepted = false;
                // Closed and locked both start false, and the lock date and name below take the
                // neutral date and an empty string.
                rdrCompany.blnClosed = false;
                rdrCompany.blnLocked = false;
                rdrCompany.blnTaxCodesUplifted = false;
                rdrCompany.blnPrintSecurityPayslipBoxes = false;
                rdrCompany.blnSortByStaffNumber = false;
                rdrCompany.blnSortByStaffName = false;
                rdrCompany.blnSortByCurrentTaxPeriod = false;
                rdrCompany.blnIncludeLeavers = false;
                rdrCompany.blnAlwaysExpandDisplayTree = false;
                rdrCompany.lngMigrationToNextTaxYear = 0;
                rdrCompany.blnSinglePayslipPerPage = false;
                rdrCompany.blnShowBACSHeader = false;
                rdrCompany.lngSchemeType = 0;
                rdrCompany.strECON = "";
                rdrCompany.strECONSuffix = "";
                rdrCompany.lngECONSchemeType = 0;
                // Each date column takes the same shared default constant, so a date equal to it
                // reads as not set, wherever callers compare with that constant.
                rdrCompany.dtmLockedDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.strLockedBy = "";
                rdrCompany.dtmCreationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE; 
                rdrCompany.dtmModificationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE; 
                rdrCompany.strBACSDefaultPath = "";
                rdrCompany.blnShowHolidayPay = false;
                rdrCompany.blnShowEmployersPension = false;
                rdrCompany.blnPrintSalutation = false;
                rdrCompany.blnSuppressTitles = false;
                rdrCompany.blnShowAddressOnPayrollLabels = false;
                rdrCompany.blnPayifNoHours = false;
                rdrCompany.dblHolidayGPPer = 0;
                rdrCompany.dblGrossPayLimit = 0;
                rdrCompany.lngTreeViewDisplayOrder = 0;
                rdrCompany.blnShowHolidayCredits = false;
                rdrCompany.strRemittersNarrative = "";
                rdrCompany.strBeneficiaryNarrative = "";
                rdrCompany.blnPageThrowSections = false;
                rdrCompany.blnSupressSupercededP11 = false;
                rdrCompany.blnParallelRun = false;
                rdrCompany.blnBacsReportIncOpenedEmp = false;
                rdrCompany.dtmGoLiveDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // With the tax district key at 0, GetCompanyTaxReference looks up district 0 for
                // this row.
                rdrCompany.lngFKTaxDistrict = 0;
                rdrCompany.strCompanyGLCode = "";
                rdrCompany.blnDisableHolCreditWarning = false;
                rdrCompany.blnCalcAuditNINetRebate = false;
                rdrCompany.blnSuppressTitleShading = false;
                rdrCompany.blnHolCreditsIncStatPayments = false;
                rdrCompany.strSenderId = "";
                rdrCompany.strAuthenicationValue = "";
                rdrCompany.strP14UniqueID = "";
                rdrCompany.blnEOYAccepted = false;
                rdrCompany.strClientNumber = "";
                rdrCompany.lngCompanyIndex = 0;
                rdrCompany.lngAverageHoursPeriod = 0;
                rdrCompany.lngFontSize = 0;
                rdrCompany.blnShowEeCostIRRem = false;
                rdrCompany.blnEmployeePayAdvice = false;
                // Section 0 here means GetRowsByFKSection with a real section key will not select
                // this row by that column unless a section 0 is used.
                rdrCompany.lngFKSection = 0;
                rdrCompany.strEmailAddress = "";
                rdrCompany.strAccountOfficeRef = "";
                rdrCompany.strAccountOffice = "";
                // The email password starts empty; GenerateStoreAndEmailPasswordForCompany is the
                // member that fills it.
                rdrCompany.strEmailPassword = "";
                rdrCompany.dtmCessationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.blnFBI2Registered = false;
                rdrCompany.blnCHAPSAdviceIndicator = false;
                rdrCompany.strCHAPSPaymentNarrative = "";
                rdrCompany.strEOYCorreleationID = "";
                rdrCompany.strEOYStatus = "";
                rdrCompany.strEOYP35PartCorreleationID = "";
                rdrCompany.strEOYP35PartStatus = "";
                rdrCompany.strEOYP14PartCorreleationID = "";
                rdrCompany.strEOYP14PartStatus = "";
                rdrCompany.strEOYError = "";
                rdrCompany.strEOYP35PartError = "";
                rdrCompany.strEOYP14PartError = "";
                rdrCompany.blnYTDIRRem = false;
                rdrCompany.strUserDefinedLabel1 = "";
                rdrCompany.strUserDefinedLabel2 = "";
                rdrCompany.strUserDefinedLabel3 = "";
                rdrCompany.strUserDefinedLabel4 = "";
                rdrCompany.strUserDefinedLabel5 = "";
                rdrCompany.lngFKCompanyExtension = 0;
                rdrCompany.blnWindowedOHPZ1 = false;
                rdrCompany.strLogoLocation = "";
                // An empty array rather than null keeps the logo column set to a value the typed
                // row can return without a null check.
                rdrCompany.imgLogo = new byte[] { };
                rdrCompany.strCoRegNo = "";
                rdrCompany.strVATNo = "";
                rdrCompany.strAccountNo = "";
                rdrCompany.blnPrePrintedStationary = false;
                rdrCompany.blnNonDisclosure = false;
                rdrCompany.lngNextInvoiceNo = 0;
                rdrCompany.strPaymentTerms = "";
                rdrCompany.strInvoiceSchedule = "";
                rdrCompany.strInvoiceTemplate = "";
                rdrCompany.lngInvoiceLines = 0;
                rdrCompany.strInvCellEmployeeNo = "";
                rdrCompany.strInvCellEmployeeName = "";
                rdrCompany.strInvCellPosition = "";
                rdrCompany.strInvCellDescription = "";
                rdrCompany.strInvCellRate = "";
                rdrCompany.strInvCellHours = "";
                rdrCompany.strInvCellValue = "";
                rdrCompany.strInvCellReference = "";
                rdrCompany.strInvCellCoRegNo = "";
                rdrCompany.strInvCellVATNo = "";
                rdrCompany.strInvCellInvoiceNo = "";
                rdrCompany.strInvCellInvoiceDate = "";
                rdrCompany.strInvCellPONumber = "";
                rdrCompany.strInvCellAccountNo = "";
                rdrCompany.strInvCellPaymentTerms = "";
                rdrCompany.strInvCellLogo = "";
                rdrCompany.strInvCellTotalNet = "";
                rdrCompany.strInvCellTotalVAT = "";
                rdrCompany.strInvCellInvoiceTotal = "";
                rdrCompany.lngInvoiceDetailStartRow = 0;
                rdrCompany.strInvCellInvoiceHeading = "";
                rdrCompany.strInvoiceFolder = "";
                rdrCompany.strInvCellCustomerAddress = "";
                rdrCompany.blnSuppressTreeView = false;
                rdrCompany.strSubmissionSerialNo = "";
                rdrCompany.lngCompanyBacsNo = 0;
                rdrCompany.blnShowERNI = false;
                rdrCompany.blnAllowHolAccRelease = false;
                rdrCompany.strTemplateRef = "";
                rdrCompany.lngGALRALIACompanyDatabaseID = 0;
                rdrCompany.lngBasicPayAdjustment = 0;
                rdrCompany.blnThreePartP45Stat = false;
                rdrCompany.lngBacsPaymentType = 0;
                rdrCompany.blnExcludeOnHold = false;
                rdrCompany.blnShowErsNIEarnOnCalcAudit = false;
                rdrCompany.blnPrintBoxesOnMasterMailer = false;
                rdrCompany.blnBankOfAmericaFormat = false;
                rdrCompany.strCMECReference = "";
                rdrCompany.blnDEOFormat = false;
                rdrCompany.blnEncryptemail = false;
                rdrCompany.blnSuppressAddressOPHZ = false;
                rdrCompany.strAPACSBACSNumber = "";
                rdrCompany.strAutoReportsFolder = "";
                rdrCompany.blnEmailPayslipToEmp = false;
                rdrCompany.strPayFreqMigrated = "";
                rdrCompany.blnSalaried = false;
                rdrCompany.lngTargetPK = 0;
                rdrCompany.blnRTIEnabled = false;
                rdrCompany.blnBACSTELIP = false;
                // The RTI log key is 0 here, and SetCompanyForeignKeys writes 0 to it again.
                rdrCompany.lngFKRTILog = 0;
                rdrCompany.blnRTIOnboarded = false; 
                rdrCompany.blnFinalSubmissionSubmitted = false;
                rdrCompany.blnIrregularPayment = false;
                rdrCompany.strNormalHoursWorked = "";
                rdrCompany.blnHolidayHours = false;
                rdrCompany.dblHolsAllowance = 0;
                rdrCompany.lngFKLUPaymentMethod = 0;
                rdrCompany.dblPayRate = 0;
                rdrCompany.dblStdHours = 0;
                rdrCompany.lngFKLUPensionSchemeType = 0;
                rdrCompany.lngFKLUNICode = 0;
                rdrCompany.lngFKPensionFund = 0;
                rdrCompany.strFaxNumber = "";
                rdrCompany.strWebsite = "";
                rdrCompany.blnHMRCPaymentQuarterly = false;
                rdrCompany.strWorkTimes = "";
                rdrCompany.strQuarterlyRptText = "";
                rdrCompany.strQuartRptModified = "";
                rdrCompany.strSignature = "";
                rdrCompany.blnPayDirect = false;
                rdrCompany.dblTotalDue = 0;
                rdrCompany.dblEOYTotalSSPRecovery = 0;
                rdrCompany.strFooter = "";
                rdrCompany.lngFKContactBureau = 0;
                rdrCompany.blnTotalLinesOnUmbrella = false;
                // The duty start takes the default constant too.
                // IsCompanyHasStagedAndTalmevikAssessing compares today with it, so a new company
                // counts as staged once today is on or after that constant.
                rdrCompany.dtmDutyStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // The pasing end date, like the duty start above, starts at the shared default
                // date constant.
                rdrCompany.dtmDBPasingEnd = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.lngWeeklyPostponement = 0;
                rdrCompany.lngTwoWeeklyPostponement = 0;
                rdrCompany.lngFourWeeklyPostponement = 0;
                rdrCompany.lngMonthlyPostponement = 0;
                rdrCompany.lngEASNumberOfParts = 0;
                rdrCompany.strEASUniquePartID = "";
                rdrCompany.dtmEPSInactivityDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.lngAnnualTaxMonth = 0;
                rdrCompany.lngHMRCPayment = 0;
                rdrCompany.blnSplitPAYEScheme = false;
                rdrCompany.blnOnePageCalcAuditReport = false;
                rdrCompany.blnForiegnTaxDeduction = false;
                rdrCompany.lngFKAdditionDeductionForiegnTax = 0;
                // With this flag false, both IsCompanyHasStagedAndTalmevikAssessing overloads
                // return false for a fresh row, whatever dtmDutyStart holds.
                rdrCompany.blnAllowTalmevikToAssessWorkers = false;
                rdrCompany.lngFKAEPensionSchemeType = 0;
                rdrCompany.dtmThreeYearAnniversary = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.blnStagingAssesmentRun = false;
                rdrCompany.lngEmploymentAllowance = 0;
                rdrCompany.strCOTAXUTR = "";
                rdrCompany.strSAUTR = "";
                rdrCompany.lngFKBankAccountHMRC = 0;
                rdrCompany.blnUseBankForHMRCREpayments = false;
                rdrCompany.blnBankAccountDetailsSentToHMRC = false;
                rdrCompany.dtmEmpAllowSubmissionDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.blnMicroEmployerTempRelaxation = false;
                rdrCompany.blnPostponeAssessonStaging = false;
                rdrCompany.blnPostponeNewEmployees = false;
                rdrCompany.blnEnableEJPostponement = false;
                // A fresh row therefore maps to 2 in GetenmPRPDefinitionFromPRPalignedToTaxperiod.
                rdrCompany.blnPRPalignedToTaxperiod = false;
                rdrCompany.blnProRataAgreement = false;
                rdrCompany.dtmDelayAssessmentDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.lngWeeklyPostponementNewEmp = 0;
                rdrCompany.lngTwoWeeklyPostponementNewEmp = 0;
                rdrCompany.lngFourWeeklyPostponementNewEmp = 0;
                rdrCompany.lngMonthlyPostponementNewEmp = 0;
                rdrCompany.lngPostponeAllNewEmps = 0;
                rdrCompany.lngWeeklyPostponementEJ = 0;
                rdrCompany.lngTwoWeeklyPostponementEJ = 0;
                rdrCompany.lngFourWeeklyPostponementEJ = 0;
                rdrCompany.lngMonthlyPostponementEJ = 0;
                rdrCompany.lngPostponeAllEJs = 0;
                rdrCompany.blnDefineOwnPostponementOnStaging = false;
                rdrCompany.blnWholeMonthPostponementOnNewEmp = false;
                rdrCompany.blnWholeMonthPostponementOnEJ = false;
                rdrCompany.lngEffectiveDateOption = 0;
                // A stored 0 is what GetCompanyEmailDeliveryMethod casts to EmailDeliveryMethod
                // for a row that was never changed.
                rdrCompany.lngEmailDeliveryMethodEnum = 0;
                rdrCompany.strEmailSmtpServer = "";
                rdrCompany.lngEmailSmtpPortNo = 0;
                rdrCompany.strEmailLoginName = "";
                rdrCompany.strEmailLoginPassword = "";
                rdrCompany.strEmailSenderName = "";
                rdrCompany.dblBFEmpAllowance = 0;
                rdrCompany.lngEASetAndEPSSubmittedPeriod = 0;
                rdrCompany.blnEmailSmtpSSL = false;
                rdrCompany.strEmailSenderAddress = "";
                rdrCompany.dtmLastDateOfReportedInactivity = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.strEmailSubject = "";
                rdrCompany.strEmailMessage = "";
                rdrCompany.lngenmPortalStatus = 0;
                // A WPK of 0 makes this row one that GetRowsByWPKCompany could return for key 0.
                rdrCompany.lngWPKCompany = 0;
                rdrCompany.lngenmPortalRowStatus = 0;
                rdrCompany.lngEABroughtForwardPeriod = 0;
                rdrCompany.blnAEActionPlanCreated = false;
                rdrCompany.blnAECostAnalysisProduced = false;
                rdrCompany.blnAEEmployerDataVerified = false;
                rdrCompany.blnAEDeclarationOfComplianceSubmitted = false;
                rdrCompany.blnTalmevikToSubmitAEComms = false;
                rdrCompany.blnTalmevikToProduceAELetters = false;
                rdrCompany.strCompanyEmailSubject = "";
                rdrCompany.strCompanyEmailMessage = "";
                rdrCompany.blnNestRetrieveCurrentSetupDetails = false;
                rdrCompany.lngenmMonthlyPayslipDateSetting = 0;
                rdrCompany.lngDayOfMonth = 0;
                rdrCompany.lngenmWeekInMonth = 0;
                rdrCompany.lngenmDayOfWeek = 0;
                rdrCompany.strAutoEnrolmentNotes = "";
                rdrCompany.dtmNextThreeYearAnniversary = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.lngFKLUInvoiceFrequency = 0;
                rdrCompany.lngenmInvoiceMethod = 0;
                rdrCompany.lngInvoiceDueDays = 0;
                rdrCompany.lngenmAutoChaseLevel = 0;
                rdrCompany.blnVATApplicable = false;
                // Invoicing starts disabled, along with VAT, with an empty prefix and suffix and a
                // number seed of 0.
                rdrCompany.blnEnableInvoicing = false;
                rdrCompany.strInvoicePrefix = "";
                rdrCompany.strInvoiceSuffix = "";
                rdrCompany.lngInvoiceNumberSeed = 0;
                rdrCompany.lngenmPayPeriodPRPType = 0;
                rdrCompany.strAutoEnrolmentLetter = "";
                rdrCompany.strAutoEnrolmentInsert = "";
                rdrCompany.strNonEnrolmentLetter = "";
                rdrCompany.strPostponementLetter = "";
                rdrCompany.dtmLastSyncedWithPensionProvider = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.dtmReEnrolmentDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.strCompaniesHouseNumber = "";
                rdrCompany.strMiraRexLetterCode = "";
                rdrCompany.blnCompanyAutoEnrolmentSettingsSelected = false;
                rdrCompany.blnQualifyingEarningsConfigured = false;
                rdrCompany.lngenmNetToGrossPensionOperation = 0;
                rdrCompany.strAccountingReference = "";
                rdrCompany.lngenmBillingModel = 0;
                rdrCompany.lngWFKPortalRegistration = 0;
                rdrCompany.dblInvoiceDiscountAmount = 0;
                // Portal synchronisation, like the other enum-backed columns stored as ints here,
                // starts at 0, and GetRowsByEnumPortalSynchronisation takes that same int form.
                rdrCompany.lngenmPortalSynchronisation = 0;
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetCompanyRow
        /// <summary>
        /// The single-row reader that most helpers here rely on, including the tax reference,
        /// staging date, email delivery method, password and selected-company paths. It returns the
        /// Boolean from clsDALCompany.SelectRow; whether rows are present is what callers then test
        /// or index.
        /// </summary>
        public Boolean GetCompanyRow(int vintPK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectRow(vintPK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetCompanyRows
        /// <summary>
        /// Loads company rows through SelectRows with no filter argument.
        /// GetCompaniesBasedOnSelection uses it for the All selection.
        /// </summary>
        public Boolean GetCompanyRows(ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectRows(ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteCompanyRow
        /// <summary>
        /// Deletes by primary key with no validation step and no transaction argument, returning
        /// the Boolean from DeleteRow. Related rows such as the bank accounts and contact made by
        /// SetCompanyForeignKeys are not touched by this call.
        /// </summary>
        public Boolean DeleteCompanyRow(int vintPK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteCompanyRows
        /// <summary>
        /// Takes no key or filter; its scope is whatever clsDALCompany.DeleteRows covers. No
        /// validation runs first, so any call here goes straight to the DAL.
        /// </summary>
        public Boolean DeleteCompanyRows()
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region InsertRow

        /// <summary>
        /// Validates the row and inserts it only if validation passes. Validation messages are
        /// added to the caller's list, and a failed validation returns false without touching the
        /// database.
        /// </summary>
        public Boolean InsertRow(dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // By default, we have success
            Boolean blnReturnValue = true;

            // Instantiate the DAL object for the class
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();

            // Wizard29678 Start
            clsCompanyValidate objCompanyValidate = new clsCompanyValidate();
            // Wizard29678 End
            
            try
            {
                    if (objCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                    {
                        // On success the new row's key comes back through rintPKRowJustInserted,
                        // which SaveRow passes on to its own caller.
                        blnReturnValue = objDALCompany.InsertRow(vdrCompany, ref rintPKRowJustInserted);
                    }
                    else
                    {
                        blnReturnValue = false;
                    }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;  
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region InsertRow - With Connection
        
        /// <summary>
        /// Same validate-then-insert rule as the plain InsertRow, but the insert runs on the
        /// caller's connection and transaction, so it is committed or rolled back with the caller's
        /// other writes. CreateCompanyAndRelatedRecords reaches it through the transactional
        /// SaveRow.
        /// </summary>
        public Boolean InsertRow(dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // By default, we have success
            Boolean blnReturnValue = true;

            // Instantiate the DAL object for the class
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            clsCompanyValidate obBLLCompanyValidate = new clsCompanyValidate();

            try
            {
                // A row that fails validation never reaches the DAL, and the transaction stays
                // open for the caller to end.
                if (obBLLCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    // Insert the row and set the returnvalue
                    blnReturnValue = objDALCompany.InsertRow(vdrCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region UpdateRow
        /// <summary>
        /// Validates, then updates by the row's own key. Unlike InsertRow there is no key
        /// out-parameter, since the row already carries lngPKCompany.
        /// </summary>
        public Boolean UpdateRow(dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            OBROTOR.clsCompanyValidate objBLLCompanyValidate = new OBROTOR.clsCompanyValidate();
            //--custom end

            // Wizard34344 start
            try
            {
                if (objBLLCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALCompany.UpdateRow(vdrCompany);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region UpdateRow
        
        /// <summary>
        /// Transactional twin of UpdateRow. It takes the same validation first, then updates on the
        /// caller's connection and transaction.
        /// </summary>
        public Boolean UpdateRow(dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            clsCompanyValidate objBLLCompanyValidate = new clsCompanyValidate();

            try
            {
                if (objBLLCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALCompany.UpdateRow(vdrCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
        #endregion


        #region SaveRow
        /// <summary>
        /// Chooses by key: a row with lngPKCompany above 0 is updated, and 0 or a negative key is
        /// inserted. For example, key 42 updates row 42 and leaves rintPKRowJustInserted untouched,
        /// while key 0 inserts and writes the new key there. Either path validates first.
        /// </summary>
        public Boolean SaveRow(dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            //--custom end

            // Wizard34344 start
            try
            {
                // Add or Update?
                if (vdrCompany.lngPKCompany > 0)
                {
                    blnReturnValue = this.UpdateRow(vdrCompany, ref rlsBLLMessage);
                }
                else
                {
                    blnReturnValue = this.InsertRow(vdrCompany, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion
        #region SaveRow - With Transaction
        /// <summary>
        /// Same insert-or-update choice as the plain SaveRow, passing the caller's connection and
        /// transaction down to the transactional InsertRow or UpdateRow.
        /// </summary>
        public Boolean SaveRow(dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            //--custom end

            // Wizard34344 start
            try
            {
                // Add or Update?
                if (vdrCompany.lngPKCompany > 0)
                {
                    blnReturnValue = this.UpdateRow(vdrCompany, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = this.InsertRow(vdrCompany, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKBankAccount
        /// <summary>
        /// Companies whose lngFKBankAccount equals the key. SetCompanyForeignKeys writes the key of
        /// the first bank account it creates to that column.
        /// </summary>
        public Boolean GetRowsByFKBankAccount(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKBankAccount(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKLUPayFrequency
        /// <summary>
        /// Filters on lngFKLUPayFrequency, which SetCompanyForeignKeys copies from the default
        /// company row. The key is forwarded without a range check.
        /// </summary>
        public Boolean GetRowsByFKLUPayFrequency(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKLUPayFrequency(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKLUBACSFileFormat
        /// <summary>
        /// Filters on the BACS file format key, another value SetCompanyForeignKeys copies from the
        /// default company row. The Boolean from SelectByFKLUBACSFileFormat is returned as is.
        /// </summary>
        public Boolean GetRowsByFKLUBACSFileFormat(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKLUBACSFileFormat(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKContact
        /// <summary>
        /// Filters on lngFKContact. For companies built by SetCompanyForeignKeys this holds the key
        /// of the contact created there, so each such company points at its own new contact.
        /// </summary>
        public Boolean GetRowsByFKContact(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKContact(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKPayslipReport
        /// <summary>
        /// Filters on the payslip report key, which new companies inherit from the default company
        /// row through SetCompanyForeignKeys.
        /// </summary>
        public Boolean GetRowsByFKPayslipReport(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKPayslipReport(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKTaxDistrict
        /// <summary>
        /// Filters on lngFKTaxDistrict, the key GetCompanyTaxReference uses to find the district
        /// text for the combined reference.
        /// </summary>
        public Boolean GetRowsByFKTaxDistrict(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKTaxDistrict(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKSection
        /// <summary>
        /// Filters on lngFKSection. GetAllCompaniesInSection calls it with the selection's section
        /// key, then copies the results into its own table.
        /// </summary>
        public Boolean GetRowsByFKSection(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKSection(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKCompanyExtension
        /// <summary>
        /// Filters on lngFKCompanyExtension. SetCompanyForeignKeys fills that column from the
        /// default company row's lngFKContact value.
        /// </summary>
        public Boolean GetRowsByFKCompanyExtension(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKCompanyExtension(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKRTILog
        /// <summary>
        /// Filters on lngFKRTILog, which both SetRowDefaults and SetCompanyForeignKeys set to 0 for
        /// new rows.
        /// </summary>
        public Boolean GetRowsByFKRTILog(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKRTILog(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKLUPaymentMethod
        /// <summary>
        /// Filters on the payment method lookup key, which new companies receive from the default
        /// company row.
        /// </summary>
        public Boolean GetRowsByFKLUPaymentMethod(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKLUPaymentMethod(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKLUPensionSchemeType
        /// <summary>
        /// Filters on lngFKLUPensionSchemeType. SetCompanyForeignKeys writes 0 there, so companies
        /// made through that path hold 0 until changed.
        /// </summary>
        public Boolean GetRowsByFKLUPensionSchemeType(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKLUPensionSchemeType(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKLUNICode
        /// <summary>
        /// Filters on the NI code lookup key copied from the default company row. The key goes to
        /// SelectByFKLUNICode unchanged.
        /// </summary>
        public Boolean GetRowsByFKLUNICode(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKLUNICode(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKPensionFund
        /// <summary>
        /// Filters on lngFKPensionFund, which new companies get as 0 from both SetRowDefaults and
        /// SetCompanyForeignKeys.
        /// </summary>
        public Boolean GetRowsByFKPensionFund(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKPensionFund(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKContactBureau
        /// <summary>
        /// Filters on the bureau contact key, which SetCompanyForeignKeys sets to 0 rather than
        /// reading from the default row.
        /// </summary>
        public Boolean GetRowsByFKContactBureau(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKContactBureau(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKAdditionDeductionForiegnTax
        /// <summary>
        /// Filters on lngFKAdditionDeductionForiegnTax, spelled as the column is.
        /// SetCompanyForeignKeys always writes 0 there.
        /// </summary>
        public Boolean GetRowsByFKAdditionDeductionForiegnTax(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKAdditionDeductionForiegnTax(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKAEPensionSchemeType
        /// <summary>
        /// Filters on lngFKAEPensionSchemeType, which SetCompanyForeignKeys also writes as 0 for
        /// new companies.
        /// </summary>
        public Boolean GetRowsByFKAEPensionSchemeType(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKAEPensionSchemeType(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKBankAccountHMRC
        /// <summary>
        /// Filters on lngFKBankAccountHMRC. For companies built by SetCompanyForeignKeys it holds
        /// the same key as lngFKBankAccount, so this lookup and GetRowsByFKBankAccount give
        /// matching results for them.
        /// </summary>
        public Boolean GetRowsByFKBankAccountHMRC(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKBankAccountHMRC(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByFKLUInvoiceFrequency
        /// <summary>
        /// Filters on the invoice frequency lookup key, which SetRowDefaults leaves at 0 and
        /// SetCompanyForeignKeys does not set.
        /// </summary>
        public Boolean GetRowsByFKLUInvoiceFrequency(int vintFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByFKLUInvoiceFrequency(vintFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByWFKPortalRegistration
        /// <summary>
        /// The only reader here that takes its key as long, matching SelectByWFKPortalRegistration.
        /// An int key widens to long implicitly.
        /// </summary>
        public Boolean GetRowsByWFKPortalRegistration(long vlngWFK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByWFKPortalRegistration(vlngWFK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumPortalStatus
        /// <summary>
        /// Enum-based filters take a plain int, so callers cast their enum value before passing it;
        /// lngenmPortalStatus starts at 0 on a fresh row.
        /// </summary>
        public Boolean GetRowsByEnumPortalStatus(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumPortalStatus(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumPortalRowStatus
        /// <summary>
        /// Filters on the portal row status number, passed as an int and forwarded unchanged.
        /// </summary>
        public Boolean GetRowsByEnumPortalRowStatus(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumPortalRowStatus(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumMonthlyPayslipDateSetting
        /// <summary>
        /// Filters on the monthly payslip date setting, stored as an int and compared in the DAL
        /// call with the value given.
        /// </summary>
        public Boolean GetRowsByEnumMonthlyPayslipDateSetting(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumMonthlyPayslipDateSetting(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumWeekInMonth
        /// <summary>
        /// Filters on the week-in-month setting, one of the monthly payslip date columns alongside
        /// lngDayOfMonth and lngenmDayOfWeek.
        /// </summary>
        public Boolean GetRowsByEnumWeekInMonth(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumWeekInMonth(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumDayOfWeek
        /// <summary>
        /// Filters on the day-of-week setting. The int is passed on as is, so any casting from an
        /// enum happens at the call site.
        /// </summary>
        public Boolean GetRowsByEnumDayOfWeek(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumDayOfWeek(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumInvoiceMethod
        /// <summary>
        /// Filters on the invoice method number, which SetRowDefaults sets to 0 together with the
        /// other invoicing columns.
        /// </summary>
        public Boolean GetRowsByEnumInvoiceMethod(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumInvoiceMethod(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumAutoChaseLevel
        /// <summary>
        /// Filters on the auto-chase level, passed through as an int to SelectByEnumAutoChaseLevel.
        /// </summary>
        public Boolean GetRowsByEnumAutoChaseLevel(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumAutoChaseLevel(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumPayPeriodPRPType
        /// <summary>
        /// Filters on the pay period PRP type number. It is separate from the 2-or-3 value that
        /// GetenmPRPDefinitionFromPRPalignedToTaxperiod computes, which this class never stores.
        /// </summary>
        public Boolean GetRowsByEnumPayPeriodPRPType(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumPayPeriodPRPType(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion

        #region GetRowsByEnumNetToGrossPensionOperation
        /// <summary>
        /// Filters on the net-to-gross pension operation number, forwarded unchanged with its
        /// Boolean returned.
        /// </summary>
        public Boolean GetRowsByEnumNetToGrossPensionOperation(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumNetToGrossPensionOperation(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumBillingModel
        /// <summary>
        /// Filters on the billing model number, which starts at 0 on rows reset by SetRowDefaults.
        /// </summary>
        public Boolean GetRowsByEnumBillingModel(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumBillingModel(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByEnumPortalSynchronisation
        /// <summary>
        /// Filters on the portal synchronisation number and returns the Boolean from
        /// SelectByEnumPortalSynchronisation.
        /// </summary>
        public Boolean GetRowsByEnumPortalSynchronisation(int venm, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByEnumPortalSynchronisation(venm, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region GetRowsByWPKCompany
        /// <summary>
        /// GetCompanyPKFromWPK depends on this lookup: it reads the first row this fills, so the
        /// order the DAL returns decides which key wins when several rows share a WPK.
        /// </summary>
        public Boolean GetRowsByWPKCompany(int vlngWPK, ref dstCompany.tblCompanyDataTable rdtCompany)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.SelectByWPKCompany(vlngWPK, ref rdtCompany);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKBankAccount
        /// <summary>
        /// Deletes by bank account key with no validation and no transaction argument. How many
        /// rows are removed is decided by DeleteByFKBankAccount, and the bank account rows
        /// themselves are not touched here.
        /// </summary>
        public Boolean DeleteRowsByFKBankAccount(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKBankAccount(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKLUPayFrequency
        /// <summary>
        /// Deletes company rows by pay frequency key, a value many companies can share because it
        /// comes from the default company row.
        /// </summary>
        public Boolean DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKLUBACSFileFormat
        /// <summary>
        /// Deletes by BACS file format key. Like the other deletes, its Boolean comes straight from
        /// the DAL call.
        /// </summary>
        public Boolean DeleteRowsByFKLUBACSFileFormat(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKLUBACSFileFormat(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKContact
        /// <summary>
        /// Deletes by contact key; the contact row itself is left alone by this call.
        /// </summary>
        public Boolean DeleteRowsByFKContact(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKContact(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKPayslipReport
        /// <summary>
        /// Deletes by payslip report key, passed to DeleteByFKPayslipReport as given.
        /// </summary>
        public Boolean DeleteRowsByFKPayslipReport(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKPayslipReport(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKTaxDistrict
        /// <summary>
        /// Deletes by tax district key. Companies sharing the district that GetCompanyTaxReference
        /// reads are covered by the same key.
        /// </summary>
        public Boolean DeleteRowsByFKTaxDistrict(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKTaxDistrict(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKSection
        /// <summary>
        /// Deletes by section key, the same column GetAllCompaniesInSection reads through
        /// GetRowsByFKSection.
        /// </summary>
        public Boolean DeleteRowsByFKSection(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKSection(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKCompanyExtension
        /// <summary>
        /// Deletes by company-extension key, the column SetCompanyForeignKeys fills from the
        /// default row's contact key.
        /// </summary>
        public Boolean DeleteRowsByFKCompanyExtension(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKCompanyExtension(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKRTILog
        /// <summary>
        /// Deletes by RTI log key. A key of 0 matches the value new rows receive from
        /// SetRowDefaults and SetCompanyForeignKeys, so passing 0 targets those rows if the DAL
        /// filters by equality.
        /// </summary>
        public Boolean DeleteRowsByFKRTILog(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKRTILog(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKLUPaymentMethod
        /// <summary>
        /// Deletes by payment method lookup key, forwarded with no check.
        /// </summary>
        public Boolean DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKLUPensionSchemeType
        /// <summary>
        /// Deletes by pension scheme type key, which SetCompanyForeignKeys writes as 0.
        /// </summary>
        public Boolean DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKLUNICode
        /// <summary>
        /// Deletes by NI code lookup key, another value inherited from the default company row.
        /// </summary>
        public Boolean DeleteRowsByFKLUNICode(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKPensionFund
        /// <summary>
        /// Deletes by pension fund key; new companies hold 0 in this column.
        /// </summary>
        public Boolean DeleteRowsByFKPensionFund(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKPensionFund(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKContactBureau
        /// <summary>
        /// Deletes by bureau contact key, which SetCompanyForeignKeys writes as 0.
        /// </summary>
        public Boolean DeleteRowsByFKContactBureau(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKContactBureau(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKAdditionDeductionForiegnTax
        /// <summary>
        /// Deletes by the foreign-tax key, named to match the column's spelling.
        /// </summary>
        public Boolean DeleteRowsByFKAdditionDeductionForiegnTax(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKAdditionDeductionForiegnTax(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKAEPensionSchemeType
        /// <summary>
        /// Deletes by AE pension scheme type key, forwarded to DeleteByFKAEPensionSchemeType
        /// unchanged.
        /// </summary>
        public Boolean DeleteRowsByFKAEPensionSchemeType(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKAEPensionSchemeType(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKBankAccountHMRC
        /// <summary>
        /// Deletes by HMRC bank account key. For companies built by SetCompanyForeignKeys this is
        /// also their main bank account key.
        /// </summary>
        public Boolean DeleteRowsByFKBankAccountHMRC(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKBankAccountHMRC(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByFKLUInvoiceFrequency
        /// <summary>
        /// Deletes by invoice frequency lookup key, with no validation or transaction argument.
        /// </summary>
        public Boolean DeleteRowsByFKLUInvoiceFrequency(int vintFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByFKLUInvoiceFrequency(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion


        #region DeleteRowsByWFKPortalRegistration
        /// <summary>
        /// The only delete that takes a long key, matching GetRowsByWFKPortalRegistration. The
        /// Boolean from DeleteByWFKPortalRegistration is returned unchanged.
        /// </summary>
        public Boolean DeleteRowsByWFKPortalRegistration(long vlngWFK)
        {
            //--custom Start
            Boolean blnReturnValue = true;
            QUAVOLIX.clsDALCompany objDALCompany = new QUAVOLIX.clsDALCompany();
            //--custom end

            // Wizard34344 start
            try
            {
                blnReturnValue = objDALCompany.DeleteByWFKPortalRegistration(vlngWFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // Wizard34344 end
            return blnReturnValue /*return_var*/;
        }
        #endregion

    }
    #endregion Wizard14645  'CompanyClass2' - CompanyFunc2 - Bottom 

}
