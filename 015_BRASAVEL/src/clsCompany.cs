/*
 * Business-layer logic for company records, most of it thin wrappers: each creates a
 * DORVAVO.clsDALCompany, hands it a caller-supplied typed DataTable by ref, and passes back the
 * DAL's flag or rethrows its exception. A smaller group of methods builds new companies.
 * SetRowDefaults gives every listed column an empty value, and SetCompanyForeignKeys saves a bank
 * account pair and a contact and copies default-company keys onto the row.
 * CreateCompanyAndRelatedRecords and CreateCompanyRelatedValues call SetCompanyForeignKeys, then
 * insert the company and its portal rows inside a SqlTransaction that they open and commit
 * themselves. CreateCompanyNoneRows and CreateCompanyCalendarRows instead take the caller's
 * connection and transaction, so their rows join the caller's unit of work. The nested
 * clsCompanyExport writes a Company.csv file from clsCompanyExportFields objects, whose
 * constructor reads defaults from the default-company table.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.ComponentModel;

using BRASAVEL.Functions;

namespace BRASAVEL
{
    /// <summary>
    /// Declares no fields, so an instance carries no state between calls. Methods therefore create
    /// new clsCompany, DAL and helper objects whenever they need them, and two instances behave
    /// identically.
    /// </summary>
    public class clsCompany
    {
        /// <summary>
        /// The DAL fills rdtCompany in place through the ref parameter with the companies its
        /// invoicing query selects. Its flag is returned unchanged, and any exception reaches the
        /// caller.
        /// </summary>
        public bool GetCompaniesThatHaveInvoicingEnabled(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();
            bool blnReturn = false;

            try
            {
                blnReturn = objDAL.SelectCompaniesThatHaveInvoicingEnabled(ref rdtCompany);
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Get companies where EA is set and one of directors is set
        /// </summary>
        /// <param name="rdtCompany"></param>
        /// <returns></returns>
        public bool GetCompanyOneDirectorEASet(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Pattern shared by nearly every wrapper in this class: the flag starts true and is
            // replaced by the DAL's result. The catch blocks set it to false only just before
            // rethrowing, so a caller sees either the DAL's flag or the exception and never a
            // false produced here.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectCompanyOneDirectorEASet(ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Get companies where Password is not set
        /// </summary>
        /// <returns></returns>
        public bool GetCompaniesWithNoPassword(ref DORVAVO.Datasets.Extended.dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable rdtCompaniesWithoutPassword)
        {
            // Fills an extended stored-procedure table type rather than tblCompany, so the rows
            // follow that procedure's result set and not the company table's columns.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectCompaniesWithNoPassword(ref rdtCompaniesWithoutPassword);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        //get staging date in tblcompany
        public bool GetStagingDate(int vintPKCompany, ref DateTime rdtmStagingDate)
        {
            // Reads the company by PK and copies its dtmDutyStart column into rdtmStagingDate. The
            // staging date handed back is that column and nothing else. rdtmStagingDate is written
            // only when the read produced a row at index 0.
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            // A detached placeholder row that is never added to dtblCompany; it is replaced by
            // dtblCompany[0] before anything reads it.
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtblCompany.NewRow();
            clsCompany objclsCompany = new clsCompany();

            try
            {
                // GetCompanyRow's flag is stored in blnReturn but not tested before indexing, so a
                // PK with no row makes dtblCompany[0] throw instead of returning false.
                blnReturn = objclsCompany.GetCompanyRow(vintPKCompany, ref dtblCompany);
                drwCompany = dtblCompany[0];
                rdtmStagingDate = drwCompany.dtmDutyStart;
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        public string GetCompanyName(int lngPK)
        {
            // The empty string is what callers get when GetCompanyRow reports false, so "" cannot
            // be told apart from a company whose stored name is blank.
            string strReturn = "";
            clsCompany objclsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try
            {
                if (objclsCompany.GetCompanyRow(lngPK, ref dtblCompany))
                {
                    // Rows[0] is read only after GetCompanyRow returns true, which this method
                    // takes to mean the table holds at least one row.
                    DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtblCompany.Rows[0];

                    strReturn = drwCompany.strCompanyName;
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return strReturn;
        }

        /// <summary>
        /// Get companies where Password is not set
        /// </summary>
        /// <returns></returns>
        public bool GetCompaniesWithNoPasswordByCompanies(string vlngPKCompanies, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // vlngPKCompanies is a string handed to the DAL unchanged; this layer neither parses
            // nor checks it. Unlike GetCompaniesWithNoPassword, the results land in a tblCompany
            // table.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectCompaniesWithNoPasswordByCompanies(vlngPKCompanies, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        public bool GetCompanyTaxReference(int vlngPKCompany, ref string strReference)
        {
            // Builds the reference as district name, a slash, then the company's tax reference.
            // For example, a district "123" with strTaxRef "AB456" gives "123/AB456". The company
            // is read first and then its district, and strReference is written only when both
            // reads succeed.
            bool blnReturn = true;
            clsCompany objCompany = new clsCompany();
            clsTaxDistrict objTaxDistrict = new clsTaxDistrict();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany;
            DORVAVO.Datasets.Standard.dstTaxDistrict.tblTaxDistrictDataTable dtbTaxDistrict = new DORVAVO.Datasets.Standard.dstTaxDistrict.tblTaxDistrictDataTable();

            try
            {
                if (objCompany.GetCompanyRow(vlngPKCompany, ref dtblCompany))
                {
                    drwCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtblCompany.Rows[0];
                    // The district is found through the company's own lngFKTaxDistrict. A company
                    // whose key has no district row returns false and leaves strReference
                    // untouched; SetRowDefaults stores 0 in this key.
                    if (objTaxDistrict.GetTaxDistrictRow(drwCompany.lngFKTaxDistrict, ref dtbTaxDistrict))
                    {
                        DORVAVO.Datasets.Standard.dstTaxDistrict.tblTaxDistrictRow drwTaxDistrict = (DORVAVO.Datasets.Standard.dstTaxDistrict.tblTaxDistrictRow)dtbTaxDistrict.Rows[0];
                        // Neither part is trimmed or checked. An empty strTaxRef therefore still
                        // produces the district and a trailing slash, such as "123/".
                        strReference = drwTaxDistrict.strTaxDistrict + "/" + drwCompany.strTaxRef;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        public bool GetCompanyRowsForKeyFields(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder enmOrder)
        {
            // enmOrder is passed straight to the DAL to choose the sort. The table filled is the
            // key-fields view type, not tblCompany.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectRowsForKeyFields(ref rdtCompany, enmOrder);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        public bool GetCompanyRowsForKeyFieldsByUser(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, int vlngFKUser)
        {
            // The per-user key-fields query; vlngFKUser goes to the DAL unchanged, and the DAL
            // applies the filter. No sort enum is offered in this variant.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectRowsForKeyFieldsByUser(ref rdtCompany, vlngFKUser);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        public bool GetCompanyRowsForKeyFieldsByUserAndSection(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, int vlngFKUser, int intFKSection)
        {
            // Adds the section argument to the per-user query. The two ints are passed in
            // user-then-section order, matching the DAL signature.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectRowsForKeyFieldsByUserAndSection(ref rdtCompany, vlngFKUser, intFKSection);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        public bool SelectRowsForKeyFieldsByUserAndSectionWithMigrationMessage(ref DORVAVO.Datasets.Extended.dstxCompanyKeyFieldsWithMigrationMessage.vwCompanyKeyFieldsWithMigrationMessageDataTable rdtCompany, int vlngFKUser, int intFKSection)
        {
            // Lives in the business layer despite its Select name. It fills the extended
            // key-fields table type named for a migration message, and passes user then section to
            // the DAL in that order.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectRowsForKeyFieldsByUserAndSectionWithMigrationMessage(ref rdtCompany, vlngFKUser, intFKSection);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        public bool GetCompanyRowsForKeyFieldsBySection(ref DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder enmOrder, int vintFKSection)
        {
            // The section filter combined with the sort enum. The argument order differs from the
            // per-user variants: the order enum comes before the section key.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectRowsForKeyFieldsBySection(ref rdtCompany, enmOrder, vintFKSection);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// This procedure will create the None rows in the following tables
        /// tblAEGroup, tblPaymentSource, tblDepartment, tblDivision, tblLocation and tblGeneralLedger
        /// The PK of these will be in tblCompany.  Once they are created, uplift them so they are not editable.
        /// Even the account administrator will not be able to change records marked as read only
        /// </summary>
        /// <param name="vintPKCompany"></param>  
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrnCompany"></param>
        public bool CreateCompanyNoneRows(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrnCompany)
        {
            // Inserts one placeholder row per table for vintPKCompany, six inserts in all, each
            // using the caller's rcnn and rtrnCompany. Nothing is committed or rolled back here;
            // that stays with whoever owns the transaction.
            bool blnReturn = true;
            // A single ref slot shared by all six inserts. Each InsertNoneRow call may overwrite
            // it, and the method never reads it afterwards.
            int intTargetPK = 0;
            clsAEGroup objAEGroup = new clsAEGroup();
            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable dtblAEGroup = new DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable();
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable dtblPaymentSource = new DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable();
            clsDepartment objDepartment = new clsDepartment();
            DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentDataTable dtblDepartment = new DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentDataTable();
            clsDivision objDivision = new clsDivision();
            DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dtblDivision = new DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable();
            clsLocation objLocation = new clsLocation();
            DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable dtblLocation = new DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable();
            clsGeneralLedger objGeneralLedger = new clsGeneralLedger();
            DORVAVO.Datasets.Standard.dstGeneralLedger.tblGeneralLedgerDataTable dtblGeneralLedger = new DORVAVO.Datasets.Standard.dstGeneralLedger.tblGeneralLedgerDataTable();


            try
            {
                //Insert none records in the below tables
                blnReturn = objAEGroup.InsertNoneRow(vintPKCompany, 0, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                // Each assignment replaces blnReturn, so a false from an earlier insert does not
                // stop the later ones. The method returns the result of the general-ledger insert,
                // which is the last one.
                blnReturn = objPaymentSource.InsertNoneRow(vintPKCompany, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                blnReturn = objDepartment.InsertNoneRow(vintPKCompany, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                blnReturn = objDivision.InsertNoneRow(vintPKCompany, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                blnReturn = objLocation.InsertNoneRow(vintPKCompany, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                blnReturn = objGeneralLedger.InsertNoneRow(vintPKCompany, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
            
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            finally
            {
            }

            return blnReturn;
        }

        /// <summary>
        /// This procedure will create the default calendar rows in the following tables
        /// tblCompanyWeek, tblCompanyTwoWeek, tblCompanyFourWeek
        /// and tblCompanyMonth.
        /// </summary>
        /// <param name="vintPKCompany"></param>
        public bool CreateCompanyCalendarRows(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrnCompany)
        {
            // Builds weekly, two-weekly, four-weekly and monthly period rows for vintPKCompany
            // from the first default-company row, saving them through the caller's connection and
            // transaction. Unlike CreateCompanyNoneRows, it rolls back rtrnCompany itself on any
            // exception before rethrowing. A caller that catches that exception must not roll back
            // or commit the same SqlTransaction again, because a completed SqlTransaction throws
            // InvalidOperationException on further Commit or Rollback.
            bool blnReturn = true;
            string strTaxYearName = "";
            // intPK receives the tax-year key and is used only by the monthly step. intTargetPK
            // receives keys from every SaveRow and is overwritten each time.
            int intPK = 0;
            int intTargetPK = 0;

            clsPeriodWeek objclsPeriodWeek = new clsPeriodWeek();
            DORVAVO.Datasets.Standard.dstPeriodWeek.tblPeriodWeekDataTable dtblPeriodWeek = new DORVAVO.Datasets.Standard.dstPeriodWeek.tblPeriodWeekDataTable();
            clsPeriodMonth objclsPeriodMonth = new clsPeriodMonth();
            DORVAVO.Datasets.Standard.dstPeriodMonth.tblPeriodMonthDataTable dtblPeriodMonth = new DORVAVO.Datasets.Standard.dstPeriodMonth.tblPeriodMonthDataTable();
            clsLUTaxYear objclsLUTaxYear = new clsLUTaxYear();
            DORVAVO.Datasets.Standard.dstLUTaxYear.tblLUTaxYearDataTable dtblLUTaxYear = new DORVAVO.Datasets.Standard.dstLUTaxYear.tblLUTaxYearDataTable();
            clsDefaultCompany objclsDefaultCompany = new clsDefaultCompany();
            DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable dtblDefaultCompany = new DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable();
            DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow drwDefaultCompany;
            clsCompanyWeek objclsCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtblCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objclsCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtblCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objclsCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtblCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyMonth objclsCompanyMonth = new clsCompanyMonth();

            try
            {
                //get tax year
                strTaxYearName = "2017-2018";

                //get pk from tax year name
                blnReturn = objclsLUTaxYear.GetPKFromTaxYearName(ref dtblLUTaxYear, strTaxYearName, ref intPK);

                //get the default company details
                blnReturn = objclsDefaultCompany.GetDefaultCompanyRows(ref dtblDefaultCompany);
                // The tax-year lookup's flag is overwritten by the default-company read, so only
                // the default-company read decides whether any period rows are built. intPK keeps
                // whatever the lookup wrote, or its starting 0 if it wrote nothing, and the
                // monthly step receives that value.
                if (blnReturn)
                {
                    // Only the first default-company row serves as the template. Its first payslip
                    // date and first period-end date for each frequency seed the matching
                    // generator.
                    drwDefaultCompany = (DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow)dtblDefaultCompany.Rows[0];

                    //and create the SQL tables with that details
                    //1. weekly pay dates
                    blnReturn = objclsCompanyWeek.GenerateTaxWeeks(drwDefaultCompany.dtmFirstWeeklyPayslipDate, drwDefaultCompany.dtmFirstWeeklyPayPeriodEndDate, ref dtblCompanyWeek, vintPKCompany);
                    // The generator fills dtblCompanyWeek in memory only. This loop saves each row
                    // one by one on the caller's transaction; SaveRow's own flag is not collected,
                    // so blnReturn reflects the generator's flag.
                    foreach (DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekRow drwCompanyWeek in dtblCompanyWeek.Rows)
                    {
                        objclsCompanyWeek.SaveRow(drwCompanyWeek, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    }

                    //2. two weekly pay dates
                    blnReturn = objclsCompanyTwoWeek.GenerateTaxTwoWeeks(drwDefaultCompany.dtmFirstTwoWeeklyPayslipDate, drwDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDate, ref dtblCompanyTwoWeek, vintPKCompany);
                    // The two-weekly rows follow the same pattern: the generator's flag goes into
                    // blnReturn, and every generated row is saved individually with the caller's
                    // connection and transaction.
                    foreach (DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow drwCompanyTwoWeek in dtblCompanyTwoWeek.Rows)
                    {
                        objclsCompanyTwoWeek.SaveRow(drwCompanyTwoWeek, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    }

                    //3. four weekly pay dates
                    blnReturn = objclsCompanyFourWeek.GenerateTaxFourWeeks(drwDefaultCompany.dtmFirstFourWeeklyPayslipDate, drwDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDate, ref dtblCompanyFourWeek, vintPKCompany);
                    // The four-weekly rows are saved the same way. The monthly step after this
                    // loop hands tax year intPK, the company key, the connection and the
                    // transaction to clsCompanyMonth, and its flag becomes the method's result
                    // whenever the default-company read succeeded.
                    foreach (DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekRow drwCompanyFourWeek in dtblCompanyFourWeek.Rows)
                    {
                        objclsCompanyFourWeek.SaveRow(drwCompanyFourWeek, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    }

                    //4. monthly pay dates
                    blnReturn = objclsCompanyMonth.CreateDefaultTaxMonthsFromPeriodMonths(intPK, vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    }
            }


            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                // Rolls back the caller's transaction before rethrowing, so the rows already saved
                // through rtrnCompany are undone along with anything else the caller did on it.
                rtrnCompany.Rollback();
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                rtrnCompany.Rollback();
                blnReturn = false;
                throw Ex;
            }
            finally
            {
            }

            return blnReturn;
        }


        /// <summary>
        /// This procedure will set all the foreign keys for company table to the none rows which were initially created
        /// </summary>
        /// <param name="rdrCompany"></param>
        /// <returns>boolean</returns>
        public bool SetCompanyForeignKeys(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow rdrCompany)
        {

            // A local message list for the bank-account and contact saves. It is not passed back,
            // so the caller never sees validation messages from those saves.
            List<clsBLLMessage> rlsBLLMessage = new List<clsBLLMessage>();
            bool blnReturn = true;
            clsDefaultCompany objDefaultCompany = new clsDefaultCompany();
            DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable dtblDefaultCompany = new DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable();
            // Starts as a detached blank row. If GetDefaultCompanyRows returns false, the row
            // stays blank, the eight key copies below are skipped so those keys are written as 0,
            // and SetDefaultCompanyValuesIgnoringKeys still receives this blank row at the end.
            DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow drwDefaultCompany = (DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow)dtblDefaultCompany.NewRow();
            clsLUBank objLUBank = new clsLUBank();
            DORVAVO.Datasets.Standard.dstLUBank.tblLUBankDataTable dtblLUBank = new DORVAVO.Datasets.Standard.dstLUBank.tblLUBankDataTable();
            clsBankAccount objBankAccount = new clsBankAccount();
            DORVAVO.Datasets.Standard.dstBankAccount.tblBankAccountDataTable dtblBankAccount = new DORVAVO.Datasets.Standard.dstBankAccount.tblBankAccountDataTable();
            clsLUTitle objLUTitle = new clsLUTitle();
            DORVAVO.Datasets.Standard.dstLUTitle.tblLUTitleDataTable dtblLUTitle = new DORVAVO.Datasets.Standard.dstLUTitle.tblLUTitleDataTable();
            clsContact objContact = new clsContact();
            DORVAVO.Datasets.Standard.dstContact.tblContactDataTable dtblContact = new DORVAVO.Datasets.Standard.dstContact.tblContactDataTable();
            DORVAVO.Datasets.Standard.dstBankAccount.tblBankAccountRow drwBankAccount;
            // Six of these locals (RTI log, LU pension scheme type, pension fund, contact bureau,
            // foreign-tax addition and AE pension scheme type) are never assigned after this
            // point. The company row therefore gets 0 in those six foreign keys.
            int intPKBankAccount = 0;
            int intPKBankAccountHMRC = 0;
            int intPKLUPayFrequency = 0;
            int intPKLUBACSFileFormat = 0;
            int intPKContact = 0;
            int intPKPayslipReport = 0;

            int intPKTaxDistrict = 0;
            int intPKSection = 0;
            int intPKCompanyExtension = 0;
            int intPKRTILog = 0;

            int intPKLUPaymentMethod = 0;
            int intPKLUPensionSchemeType = 0;
            int intPKLUNICode = 0;
            int intPKPensionFund = 0;
            int intPKLUTitle = 0;
            int intPKLUBank = 0;

            int intPKContactBureau = 0;
            int intPKAdditionDeductionForiegnTax = 0;
            int intPKAEPensionSchemeType =0;

            try
            {
                // Default keys are taken from index 0 only, so extra default-company rows have no
                // effect here.
                blnReturn = objDefaultCompany.GetDefaultCompanyRows(ref dtblDefaultCompany);
                if (blnReturn)
                {
                    drwDefaultCompany = (DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow)dtblDefaultCompany.Rows[0];
                    
                    //Get the standard values from tblDefaultCompany
                    intPKLUPayFrequency = drwDefaultCompany.lngFKLUPayFrequency;
                    intPKLUBACSFileFormat = drwDefaultCompany.lngFKLUBACSFileFormat;
                    intPKCompanyExtension = drwDefaultCompany.lngFKContact;
                    intPKPayslipReport = drwDefaultCompany.lngFKPayslipReport;
                    intPKTaxDistrict = drwDefaultCompany.lngFKTaxDistrict;
                    intPKSection = drwDefaultCompany.lngFKSection;
                    intPKLUPaymentMethod = drwDefaultCompany.lngFKLUPaymentMethod;
                    intPKLUNICode = drwDefaultCompany.lngFKLUNICode;
                }

                //Create a default bank account
                blnReturn = objLUBank.GetPKFromBankName(ref dtblLUBank, "(None)", ref intPKLUBank);

                // Saves two separate bank-account rows, both using the "(None)" bank key and the
                // company's name as the account name. The first key becomes lngFKBankAccount and
                // the second lngFKBankAccountHMRC. strCompanyName must therefore be filled before
                // this method runs, because SetRowDefaults leaves it as "".
                drwBankAccount = (DORVAVO.Datasets.Standard.dstBankAccount.tblBankAccountRow)dtblBankAccount.NewRow();

                drwBankAccount.lngFKLUBank = intPKLUBank;
                drwBankAccount.strBankAccountName = rdrCompany.strCompanyName;
                // This SaveRow overload takes no connection or transaction, unlike the company
                // insert that runs afterwards on the transaction opened by the creation methods.
                objBankAccount.SaveRow(drwBankAccount, ref intPKBankAccount, ref rlsBLLMessage);

                // A second NewRow from the same table yields an independent row object for the
                // HMRC account, so the first saved row is not reused.
                drwBankAccount = (DORVAVO.Datasets.Standard.dstBankAccount.tblBankAccountRow)dtblBankAccount.NewRow();
                drwBankAccount.lngFKLUBank = intPKLUBank;
                drwBankAccount.strBankAccountName = rdrCompany.strCompanyName;
                objBankAccount.SaveRow(drwBankAccount, ref intPKBankAccountHMRC, ref rlsBLLMessage);


                //Create a default contact                
                blnReturn = objLUTitle.GetPKFromTitleName(ref dtblLUTitle, "Mr", ref intPKLUTitle);

                // The default contact carries only the title key found for the name "Mr"; this
                // method sets no other contact column. The new contact's key becomes lngFKContact.
                DORVAVO.Datasets.Standard.dstContact.tblContactRow drwContact = (DORVAVO.Datasets.Standard.dstContact.tblContactRow)dtblContact.NewRow();
                drwContact.lngFKLUTitle = intPKLUTitle;
                objContact.SaveRow(drwContact, ref intPKContact, ref rlsBLLMessage);

                //Set tblCompany Rows
                rdrCompany.lngFKBankAccount = intPKBankAccount;
                // Every one of these foreign-key columns is overwritten, so any value the caller
                // set on them before this call is lost.
                rdrCompany.lngFKLUPayFrequency = intPKLUPayFrequency;
                rdrCompany.lngFKLUBACSFileFormat = intPKLUBACSFileFormat;
                rdrCompany.lngFKContact = intPKContact;
                rdrCompany.lngFKPayslipReport = intPKPayslipReport;
                rdrCompany.lngFKTaxDistrict = intPKTaxDistrict;
                rdrCompany.lngFKSection = intPKSection;
                rdrCompany.lngFKCompanyExtension = intPKCompanyExtension;
                rdrCompany.lngFKRTILog = intPKRTILog;
                rdrCompany.lngFKLUPaymentMethod = intPKLUPaymentMethod;
                rdrCompany.lngFKLUPensionSchemeType = intPKLUPensionSchemeType;
                rdrCompany.lngFKLUNICode = intPKLUNICode;
                rdrCompany.lngFKPensionFund = intPKPensionFund;
                rdrCompany.lngFKContactBureau = intPKContactBureau;
                rdrCompany.lngFKAdditionDeductionForiegnTax = intPKAdditionDeductionForiegnTax;
                rdrCompany.lngFKAEPensionSchemeType = intPKAEPensionSchemeType;
                rdrCompany.lngFKBankAccountHMRC = intPKBankAccountHMRC;


                //PLEASE NOTE THE BELOW LINE NEEDS TO BE THE LAST LINE, IF THERE ARE ANY NEW DEFAULT VALUES COMMING FROM DEFAULT COMPANY TABLE, PLEASE ADD THEM ABOVE THIS LINE WITH THE OTHER DEFAULTS      
                rdrCompany = clsDefaultCompany.SetDefaultCompanyValuesIgnoringKeys(rdrCompany, drwDefaultCompany);



            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        public bool GetCompanyEmailDeliveryMethod(int vintPKCompany, ref clsEnum.enmEmailDeliveryMethod renmEmailDeliveryMethod)
        {
            // The flag turns true only after the cast below succeeds. Any failure, including an
            // unknown PK, reaches the caller as an exception, never as false.
            bool blnReturn = false;
            clsCompany clsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try
            {
                clsCompany.GetCompanyRow(vintPKCompany, ref dtblCompany);

                // GetCompanyRow's result is ignored, so an unknown PK throws on Rows[0].
                DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtblCompany.Rows[0];
                // A C# enum cast does not check the value, so a stored integer with no matching
                // enum member is returned as that raw number. SetRowDefaults stores 0 in this
                // column.
                renmEmailDeliveryMethod = (clsEnum.enmEmailDeliveryMethod)drwCompany.lngEmailDeliveryMethodEnum;
                blnReturn = true;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        public bool GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref int rlngenmPRPDefinition,bool vblnPRPalignedToTaxperiod)
        {
            // Maps the boolean to the auto-enrolment PRP definition and hands it back as an int
            // through rlngenmPRPDefinition: true gives TaxPeriod, false gives PayPeriod.
            // SetRowDefaults leaves blnPRPalignedToTaxperiod false, which maps to PayPeriod.
            bool blnReturn = false;
            try
            {
                if (vblnPRPalignedToTaxperiod == true)
                {
                    rlngenmPRPDefinition = (int)GalneRen.AutoEnrolment.Enums.PRPDefinition.TaxPeriod;
                }
                else
                {
                    rlngenmPRPDefinition = (int)GalneRen.AutoEnrolment.Enums.PRPDefinition.PayPeriod;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        public bool GetCompaniesBasedOnSelection(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany, GalneRen.Payroll.clsSelectionGlobalReport vobjSelection)
        {
            // Chooses how to fill rdtCompany from the selection type. All reads every company,
            // Section filters by vobjSelection.lngFKSection, and any other type is treated as the
            // explicit key list in vobjSelection.intCompanyPKs. The Section and list branches
            // append copied rows, so rows already in rdtCompany remain; what the All branch does
            // with existing rows is up to the DAL's SelectRows.
            bool blnReturn = true;

            if (vobjSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.All)
            {
                blnReturn = GetAllCompanies(ref rdtCompany);
            }
            else if (vobjSelection.enmGlobalSelectionType == GalneRen.Generic.Enums.GlobalSelectionType.Section)
            {
                blnReturn = GetAllCompaniesInSection(ref rdtCompany, vobjSelection);
            }
            else
            {
                blnReturn = GetAllSelectedCompanies(ref rdtCompany, vobjSelection);
            }

            return blnReturn;
        }

        //This will select all the Companies
        private bool GetAllCompanies(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Used by the All branch of GetCompaniesBasedOnSelection. It goes through
            // GetCompanyRows on a new instance, so the DAL works directly on the caller's table.
            bool blnReturn = true;
            clsCompany objclsCompany = new clsCompany();

            try
            {
                blnReturn = objclsCompany.GetCompanyRows(ref rdtCompany);
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        private bool GetAllCompaniesInSection(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany, GalneRen.Payroll.clsSelectionGlobalReport vobjSelection)
        {
            // Reads the section's companies into a private table first and then copies them into
            // rdtCompany. Rows already in the caller's table therefore stay in place.
            bool blnReturn = true;
            clsCompany objclsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try
            {
                // Filters on the section key carried by the selection object, through the same
                // GetRowsByFKSection that other callers use.
                blnReturn = objclsCompany.GetRowsByFKSection(vobjSelection.lngFKSection, ref dtblCompany);
                if (blnReturn)
                {
                    foreach (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany in dtblCompany.Rows)
                    {
                        // A DataRow can belong to only one DataTable, so each row's values are
                        // copied through ItemArray into a new row of rdtCompany instead of adding
                        // drwCompany itself.
                        rdtCompany.Rows.Add(drwCompany.ItemArray);
                    }
                }
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }


        /// <summary>
        /// This returns all selected companies
        /// </summary>
        /// <param name="rdtCompany"></param>
        /// <param name="vobjSelection"></param>
        /// <returns></returns>
        private bool GetAllSelectedCompanies(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany, GalneRen.Payroll.clsSelectionGlobalReport vobjSelection)
        {
            // Looks up each key in turn, reusing one scratch table. For example, with keys 4, 9
            // and 12 where the lookup for 9 returns false, the rows for 4 and 12 are appended and
            // 12's flag is returned. The flag of the last key processed decides the result, and an
            // empty key list returns true.
            bool blnReturn = true;
            clsCompany objclsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try
            {
                foreach (int intPK in vobjSelection.intCompanyPKs)
                {
                    // A key whose lookup returns false adds no row and raises no message;
                    // processing simply moves on to the next key.
                    blnReturn = objclsCompany.GetCompanyRow(intPK, ref dtblCompany);
                    if (blnReturn)
                    {
                        rdtCompany.Rows.Add(dtblCompany[0].ItemArray);
                    }

                    // Clearing after each key ensures that dtblCompany[0] on the next pass holds
                    // only the row fetched for that key, never an earlier company's row.
                    dtblCompany.Clear();
                }
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Get companies that staging staged
        /// </summary>
        /// <param name="rdtCompany"></param>
        /// <returns></returns>
        public bool GetCompaniesThatHaveStaged(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Hands rdtCompany to the DAL's query for companies that have staged and returns its
            // flag unchanged; the selection itself happens in the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectCompaniesThatHaveStaged(ref rdtCompany);
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Get companies that have activities
        /// </summary>
        /// <param name="rdtCompany"></param>
        /// <returns></returns>
        public bool GetCompaniesThatHaveActivities(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Hands rdtCompany to the DAL's activity query and returns its flag; the DAL decides
            // which companies count.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectCompaniesThatHaveActivities(ref rdtCompany);
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }


        public bool IsCompanyHasEmployees(int vintPKCompany)
        {
            // Loads the company's employees, then counts them with EmployeeCount over
            // EmployeeType.All; a count above zero means true. The load's own flag is not used, so
            // the count alone decides the answer.
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtblEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
            clsEmployee objclsEmployee = new clsEmployee();
            try
            {
                objclsEmployee.GetRowsByFKCompany(vintPKCompany, ref dtblEmployee);

                // The count is taken over whatever GetRowsByFKCompany put into the table. If the
                // load found nothing and the count comes back as 0, the method returns false.
                if (objclsEmployee.EmployeeCount(dtblEmployee, GalneRen.Payroll.Enums.EmployeeType.All) > 0)
                {
                    blnReturn = true;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This will check if company has been migrated
        /// </summary>
        /// <param name="vintWPKCompany"></param>
        /// <param name="strMessage"></param>
        /// <returns></returns>
        public bool IsCompanyMigratedByWFK(int vintWPKCompany, ref string strMessage)
        {
            // Looks the company up through SelectByWPKCompany rather than by PK. It returns true
            // only when the first matching row's lngMigrationToNextTaxYear equals YesNo.Yes, and
            // strMessage is written only in that case. For example, a row named N with the flag at
            // Yes yields "N has been migrated".
            DORVAVO.clsDALCompany objCompanyDAL = new DORVAVO.clsDALCompany();
            
            bool blnReturn = false;
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try 
            {
                // When the lookup returns false, both the flag and strMessage keep their starting
                // values: false and whatever the caller passed in.
                if (objCompanyDAL.SelectByWPKCompany(vintWPKCompany, ref dtblCompany))
                {
                    // Only index 0 is checked, so if several rows match the key, the later ones
                    // are ignored.
                    if (dtblCompany[0].lngMigrationToNextTaxYear == (int)GalneRen.Payroll.Enums.YesNo.Yes)
                    {
                        strMessage = dtblCompany[0].strCompanyName + " has been migrated";
                        blnReturn = true;
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                throw;
            }
            catch (Exception)
            {
                throw;
            }
            return blnReturn;


        }

        /// <summary>
        /// This will check if company is already migrated for portal synchronise
        /// </summary>
        /// <param name="lngWFKCompany"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public static bool IsCompanyAlreadyMigratedForPortalSynchronise(int lngWFKCompany,ref List<clsBLLMessage> rlsMessage)
        {
            // A static entry point around IsCompanyMigratedByWFK. When the company is migrated, it
            // appends one Warning message to rlsMessage and returns true; otherwise it leaves
            // rlsMessage untouched and returns false. rlsMessage must already be a list instance,
            // because Add is called on it.
            clsBLLMessage objMessage = new clsBLLMessage();
            List<clsBLLMessage> lstMessage = new List<clsBLLMessage>();
            bool blnResult = false;
            clsCompany objclsCompany = new clsCompany();
            string strMessage = "";

            try
            {
                if (objclsCompany.IsCompanyMigratedByWFK(lngWFKCompany, ref strMessage))
                {
                    blnResult = true;
                    // The detail text joins the migrated text with a fixed sentence. For "N has
                    // been migrated", the detail reads "N has been migrated, data will not be
                    // synchronised in this tax year. Payslips, P45s and P60s can continue to be
                    // uploaded."
                    rlsMessage.Add(new clsBLLMessage("Company Migrated.", "", strMessage + ", data will not be synchronised in this tax year. Payslips, P45s and P60s can continue to be uploaded.", BRASAVEL.clsEnum.enmMessageType.Warning));
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnResult;
        }

        public bool IsCompanyHasEmployees(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany)
        {
            // Same count test as the PK overload, using vdrCompany.lngPKCompany; the row's other
            // columns are not read.
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtblEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
            clsEmployee objclsEmployee = new clsEmployee();
            try
            {
                objclsEmployee.GetRowsByFKCompany(vdrCompany.lngPKCompany, ref dtblEmployee);

                if (objclsEmployee.EmployeeCount(dtblEmployee, GalneRen.Payroll.Enums.EmployeeType.All) > 0)
                {
                    blnReturn = true;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnReturn;
        }
        public bool IsCompanyHasStagedAndTalmevikAssessing(int vintPKCompany)
        {
            // Both conditions are required: today on or after dtmDutyStart, and
            // blnAllowTalmevikToAssessWorkers set. DateTime.Today carries a midnight time, so a
            // duty start stored with a later time of day on today's date counts as not yet
            // reached.
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            DORVAVO.clsDALCompany objCompanyDAL = new DORVAVO.clsDALCompany();
            
            try
            {
                // SelectRow's flag is not checked; if no row comes back for the key,
                // dtblCompany[0] throws.
                objCompanyDAL.SelectRow(vintPKCompany,ref dtblCompany);

                // The duty-start day itself passes because the comparison is >=. Companies left
                // with SetRowDefaults values fail on the second condition, because that method
                // sets the assess flag to false.
                if (DateTime.Today.Date >= dtblCompany[0].dtmDutyStart && dtblCompany[0].blnAllowTalmevikToAssessWorkers == true)
                {
                    blnReturn = true;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnReturn;
        }
        public bool IsCompanyHasStagedAndTalmevikAssessing(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany)
        {
            // Applies the same two-part test to a row the caller already holds, so no database
            // read takes place.
            bool blnReturn = true;

            try
            {
                if (DateTime.Today.Date >= vdrCompany.dtmDutyStart && vdrCompany.blnAllowTalmevikToAssessWorkers == true)
                {
                    blnReturn = true;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnReturn;
        }

        public bool GetEmploymentAllowanceTotals(ref DORVAVO.Datasets.Extended.dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable rdtEmploymentAllowanceTotals, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            // The start period, end period and user key go to the DAL unchanged; this layer does
            // not check that the start comes before the end.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectEmploymentAllowanceTotals(ref rdtEmploymentAllowanceTotals, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        public bool GetSubContractorTotalsUsingtblSelectionKey(ref DORVAVO.Datasets.Extended.dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            // Uses the same period range and user arguments as the employment-allowance totals,
            // but fills the subcontractor totals table type.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectSubContractorTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        public bool GetIRPaymentsTotalsUsingtblSelectionKey(ref DORVAVO.Datasets.Extended.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, GalneRen.Payroll.clsSelectionIRRemittance vobjSelection)
        {
            // The whole IR-remittance selection object goes to the DAL. The parameter's name
            // mentions subcontractor totals, but its type is the IR payments totals table.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectIRPaymentsTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vobjSelection);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        public bool IsReenrolmentDateSet(int intPKCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Returns true when dtmReEnrolmentDate is at or before GalneRen's dtm_DEFAULT_VALUE
            // constant and false when a later date is stored. An unknown company also gives false,
            // and in that case an Information message is added.
            bool blnReturn = true;
            clsCompany objClsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try
            {
                if (objClsCompany.GetCompanyRow(intPKCompany, ref dtblCompany))
                {
                    DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtblCompany.Rows[0];
                    // The comparison is <=, so a stored value equal to the constant returns true
                    // in the same way an earlier date does.
                    if (drwCompany.dtmReEnrolmentDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        blnReturn = true;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                else
                {
                    blnReturn = false;
                    // rlsBLLMessage must already be a list instance; this is the only path that
                    // adds to it.
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to locate company", clsEnum.enmMessageType.Information));
                }
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This will generate password for company
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnEmail"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool GenerateStoreAndEmailPasswordForCompany(int intPKCompany, bool vblnEmail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Steps run in a fixed order: generate the password, store it on the row, save the
            // row, then email it. A failed save or validation therefore stops the email from being
            // sent. The result is false when the company is missing or the save fails, the email
            // sender's flag when vblnEmail is true, and true otherwise.
            bool blnReturn = true;
            string strPassword = "";
            clsCompany objClsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drwCompany;
            int intPKRowJustInserted = 0;

            try
            {
                 // Generated before the company lookup, so when the lookup fails the password is
                 // simply discarded. The generator receives the argument 8 as given.
                 strPassword = GalneRen.Generic.clsEncryption.GenerateSimplePasword(8);
                if (objClsCompany.GetCompanyRow(intPKCompany, ref dtblCompany))
                {
                    drwCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtblCompany.Rows[0];

                    drwCompany.strEmailPassword = strPassword;
                    // With the positive PK a stored row carries, SaveRow takes the update path,
                    // which runs ValidateCompany over the whole row again. A validation failure
                    // returns false, and the reasons are placed in rlsBLLMessage.
                    if (objClsCompany.SaveRow(drwCompany, ref intPKRowJustInserted, ref rlsBLLMessage))
                    {
                        if (vblnEmail)
                        {
                            // The email goes to the row's strEmailAddress and carries the same
                            // password text that was just stored.
                            blnReturn = clsEmail.SendReportPassword(intPKCompany, drwCompany.strEmailAddress, strPassword, ref rlsBLLMessage);
                        }
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                else 
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to locate company", clsEnum.enmMessageType.Information));
                }

            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will create a CSV export file of selected Companies from the list
        /// </summary>
        /// <param name="rlstCompany"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool CreateCompanyCSV(List<clsCompanyExport.clsCompanyExportFields> rlstCompany, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            // Returns false with no message when the list is empty. Otherwise it returns the
            // result of BuildCSVFileFromList.
            bool blnResult = false;
            BRASAVEL.clsCompany.clsCompanyExport objclsCompanyExport = new BRASAVEL.clsCompany.clsCompanyExport();

            try
            {
                // The Count check guards the rlstCompany[0] read below; the first element's
                // strCompanyName is the only company name passed on.
                if (rlstCompany.Count > 0)
                {
                    // The column headings are one comma-separated literal passed first, followed
                    // by the list itself, the first company's name and the message list.
                    blnResult = objclsCompanyExport.BuildCSVFileFromList<clsCompanyExport.clsCompanyExportFields>
                        ("CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber,TaxDistrict,TaxRef,TaxDistName,lngNICMethod,lngCalculationType,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,PayFrequency,ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,UserDefinedLabel1,UserDefinedLabel2,UserDefinedLabel3,UserDefinedLabel4,UserDefinedLabel5,ECON,ECONSuffix,PayslipType,COTAXUTR,SAUTR,DutyStart,DefaultAEPension,AllowTalmevikAssessWorkers,AEGroup,PaymentSource,PostponeAssessonDutyStart,WeeklyPostponement,TwoWeeklyPostponement,FourWeeklyPostponement,MonthlyPostponement,DefineOwnPostponementOnDutyStart,DelayAssessmentDate,PostponeNewEmployees,WeeklyPostponementNewEmp,TwoWeeklyPostponementNewEmp,FourWeeklyPostponementNewEmp,MonthlyPostponementNewEmp,WholeMonthPostponementOnNewEmp,PostponeAllNewEmps,EnableEJPostponement,WeeklyPostponementEJ,TwoWeeklyPostponementEJ,FourWeeklyPostponementEJ,MonthlyPostponementEJ,WholeMonthPostponementOnEJ,PostponeAllEJs,ProRataAgreement,PayPeriodPRPType",
                                                                                          rlstCompany,
                                                                                          rlstCompany[0].strCompanyName,
                                                                                          ref rlsMessage);
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Method to create company with any additional related information
        /// </summary>
        /// <param name="drCompany"></param>
        /// <param name="rlsBLLMessage"></param>
        public bool CreateCompanyRelatedValues( ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Opens its own connection and transaction, then runs three steps in order:
            // SetCompanyForeignKeys, the company save on trn, and SavePortalCompanyRelatedTables
            // with the new key and the row's lngWPKCompany converted to int. The commit happens
            // only after the portal step succeeds, and drCompany.lngPKCompany is set just before
            // the commit.
            bool blnReturn = true;

            clsPortalCompany objPortalCompany = new clsPortalCompany();
            clsCompany new_objCompany = new clsCompany();
            BRASAVEL.clsConnection objClsConnection = new BRASAVEL.clsConnection();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            // Open Connection string
            string strConnection = "";

            // Transaction start 
            System.Data.SqlClient.SqlTransaction trn = null;

            int intPK = 0;

            try
            {
                // The connection string comes from clsConnection through the ref parameter.
                // Failures here or at Open happen before trn exists, and the catch blocks then
                // skip the rollback.
                objClsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection con = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand sqlComm = con.CreateCommand();
                con.Open();
                trn = con.BeginTransaction();
                sqlComm.Transaction = trn;


                // SetCompanyForeignKeys saves its bank-account and contact rows through SaveRow
                // overloads that take no connection or transaction. It runs before the company row
                // is saved on trn.
                if (new_objCompany.SetCompanyForeignKeys(ref drCompany))
                {
                    // Inset row in tblCompany
                    if (new_objCompany.SaveRow(drCompany, ref intPK, ref rlsBLLMessage, ref con, ref trn))
                    {

                        // now create the related portal rows
                        if (objPortalCompany.SavePortalCompanyRelatedTables(intPK, System.Convert.ToInt32(drCompany.lngWPKCompany), ref rlsBLLMessage, ref con, ref trn))
                        {
                            // SaveRow inserts only when lngPKCompany is 0 or below. With a
                            // positive key it updates instead, intPK stays 0, and 0 is both sent
                            // to the portal save and written back here. Callers therefore pass a
                            // row that has no key yet.
                            drCompany.lngPKCompany = intPK;

                            //Commit the transaction
                            trn.Commit();

                            blnReturn = true;
                        }

                    }
                    else
                    {
                        // A failed company save rolls back the transaction; drCompany.lngPKCompany
                        // keeps whatever value it had.
                        trn.Rollback();
                        blnReturn = false;
                    }

                }
                con.Close();

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                // trn is still null only when the failure came before BeginTransaction, for
                // example while reading the connection string or opening the connection.
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception ex)
            {
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw ex;
            }
            finally
            {
            }

            // Return boolean result
            return blnReturn;


        }

        public static int GetCompanyPKFromWPK(int lngWPKCompany)
        {
            // Returns the tblCompany PK of the first row matching lngWPKCompany, or 0 when
            // GetRowsByWPKCompany reports no match. It is static, so callers need no instance.
            int intPK = 0;
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            BRASAVEL.clsCompany new_objCompany = new BRASAVEL.clsCompany();
            try
            {
                // Only index 0 is read, so if several rows share the key, the first row returned
                // by the DAL decides the result.
                if (new_objCompany.GetRowsByWPKCompany(lngWPKCompany, ref dtblCompany))
                {
                    intPK = dtblCompany[0].lngPKCompany;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                 throw Ex;
            }
            return intPK;

        }

        /// <summary>
        /// Method to create company with any additional related information
        /// </summary>
        /// <param name="drCompany"></param>
        /// <param name="rlsBLLMessage"></param>
        public bool CreateCompanyAndRelatedRecords(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Same three-step transactional flow as CreateCompanyRelatedValues. Here the flag
            // starts false, so only the path that reaches Commit returns true.
            bool blnReturn = false;

            clsPortalCompany objPortalCompany = new clsPortalCompany();
            clsCompany new_objCompany = new clsCompany();
            BRASAVEL.clsConnection objClsConnection = new BRASAVEL.clsConnection();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtblCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            // Open Connection string
            string strConnection = "";

            // Transaction start 
            System.Data.SqlClient.SqlTransaction trn = null;

            int intPK = 0;

            try
            {
                objClsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection con = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand sqlComm = con.CreateCommand();
                con.Open();
                trn = con.BeginTransaction();
                sqlComm.Transaction = trn;


                if (new_objCompany.SetCompanyForeignKeys(ref drCompany))
                {
                    // Inset row in tblCompany
                    if (new_objCompany.SaveRow(drCompany, ref intPK, ref rlsBLLMessage, ref con, ref trn))
                    {
                        // now create the related portal rows
                        if (objPortalCompany.SavePortalCompanyRelatedTables(intPK, System.Convert.ToInt32(drCompany.lngWPKCompany), ref rlsBLLMessage, ref con, ref trn))
                        {
                            // The key is copied onto the caller's row before Commit, so whenever
                            // true is returned the row carries the new PK.
                            drCompany.lngPKCompany = intPK;

                            //Commit the transaction
                            trn.Commit();

                            blnReturn = true;
                        }

                    }
                    else
                    {
                        trn.Rollback();
                        blnReturn = false;
                    }

                }
                // If SetCompanyForeignKeys or SavePortalCompanyRelatedTables returns false, the
                // connection is closed with trn neither committed nor rolled back, and the method
                // returns false.
                con.Close();

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                // Rolls back only a transaction that was actually begun, then rethrows the
                // exception to the caller.
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception ex)
            {
                if (trn != null)
                {
                    trn.Rollback();
                }
                blnReturn = false;
                throw ex;
            }
            finally
            {
            }

            // Return boolean result
            return blnReturn;


        }

        /// <summary>
        /// This procedure will create the None row in tblGeneralLedger for a portal company
        /// </summary>
        /// <param name="vintPKCompany"></param>  
        /// <param name="vintWPKCompany"></param>  
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrnCompany"></param>
        public bool CreateCompanyNoneRowsForPortalCompany(int vintPKCompany, int vintWPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrnCompany)
        {
            // Inserts only the general-ledger placeholder for vintPKCompany, on the caller's
            // connection and transaction. The result is that single insert's flag.
            bool blnReturn = true;
            int intTargetPK = 0;
            clsGeneralLedger objGeneralLedger = new clsGeneralLedger();
            DORVAVO.Datasets.Standard.dstGeneralLedger.tblGeneralLedgerDataTable dtblGeneralLedger = new DORVAVO.Datasets.Standard.dstGeneralLedger.tblGeneralLedgerDataTable();


            try
            {

                //Pension bureau companies won't be having the other none rows

                //Insert none record in the below table
                blnReturn = objGeneralLedger.InsertNoneRow(vintPKCompany, ref intTargetPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            finally
            {
            }

            return blnReturn;
        }

        /// <summary>
        /// This procedure will set all the default values for company tables
        /// </summary>
        /// <param name="rdrCompany"></param>
        /// <returns>boolean</returns>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow rdrCompany)
        {
            // Writes an explicit value into each listed column, so the row holds no DBNull there:
            // zero for numbers and keys, "" for text, false for flags, DORVAVO's default-date
            // constant for dates, and an empty byte array for the logo. lngPKCompany is not among
            // these columns, so the PK the row already holds still decides whether SaveRow inserts
            // or updates.
            bool blnReturn = true;

            try
            {
                // Foreign keys are set to 0 here, and SetCompanyForeignKeys later overwrites them.
                // Calling SetRowDefaults after SetCompanyForeignKeys would therefore put those
                // links back to 0.
                rdrCompany.lngFKBankAccount = 0;
                rdrCompany.lngFKLUPayFrequency = 0;
                rdrCompany.lngFKLUBACSFileFormat = 0;
                rdrCompany.lngFKContact = 0;
                rdrCompany.lngFKPayslipReport = 0;
                rdrCompany.strGLCode = "";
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
                // The company name is blanked as well. SetCompanyForeignKeys names both default
                // bank accounts from this column, so the name must be filled in between the two
                // calls.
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
                rdrCompany.blnClosed = false;
                rdrCompany.blnLocked = false;
                rdrCompany.blnTaxCodesUplifted = false;
                rdrCompany.blnPrintSecurityPayslipBoxes = false;
                rdrCompany.blnSortByStaffNumber = false;
                rdrCompany.blnSortByStaffName = false;
                rdrCompany.blnSortByCurrentTaxPeriod = false;
                rdrCompany.blnIncludeLeavers = false;
                rdrCompany.blnAlwaysExpandDisplayTree = false;
                // IsCompanyMigratedByWFK reports a company as migrated only when this column
                // equals YesNo.Yes.
                rdrCompany.lngMigrationToNextTaxYear = 0;
                rdrCompany.blnSinglePayslipPerPage = false;
                rdrCompany.blnShowBACSHeader = false;
                rdrCompany.lngSchemeType = 0;
                rdrCompany.strECON = "";
                rdrCompany.strECONSuffix = "";
                rdrCompany.lngECONSchemeType = 0;
                // Date columns receive DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE rather
                // than DBNull, so typed reads of these columns return a DateTime.
                rdrCompany.dtmLockedDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.strLockedBy = "";
                rdrCompany.dtmCreationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.dtmModificationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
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
                rdrCompany.dtmGoLiveDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // GetCompanyTaxReference follows this key to the district table, so a row left at
                // 0 asks for district 0.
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
                // GetRowsByFKSection and GetAllCompaniesInSection filter on this key;
                // SetCompanyForeignKeys replaces the 0 with the default company's section when the
                // default row is found.
                rdrCompany.lngFKSection = 0;
                rdrCompany.strEmailAddress = "";
                rdrCompany.strAccountOfficeRef = "";
                rdrCompany.strAccountOffice = "";
                // GenerateStoreAndEmailPasswordForCompany fills this column later with a generated
                // password.
                rdrCompany.strEmailPassword = "";
                rdrCompany.dtmCessationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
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
                // An empty array rather than null, so the image column holds a value.
                rdrCompany.imgLogo = new byte[0];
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
                // IsCompanyHasStagedAndTalmevikAssessing and GetStagingDate read this column, so
                // after defaults they compare against, or return, the DORVAVO default-date
                // constant.
                rdrCompany.dtmDutyStart = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.dtmDBPasingEnd = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.lngWeeklyPostponement = 0;
                rdrCompany.lngTwoWeeklyPostponement = 0;
                rdrCompany.lngFourWeeklyPostponement = 0;
                rdrCompany.lngMonthlyPostponement = 0;
                rdrCompany.lngEASNumberOfParts = 0;
                rdrCompany.strEASUniquePartID = "";
                rdrCompany.dtmEPSInactivityDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.lngAnnualTaxMonth = 0;
                rdrCompany.lngHMRCPayment = 0;
                rdrCompany.blnSplitPAYEScheme = false;
                rdrCompany.blnOnePageCalcAuditReport = false;
                rdrCompany.blnForiegnTaxDeduction = false;
                rdrCompany.lngFKAdditionDeductionForiegnTax = 0;
                // With this flag false, IsCompanyHasStagedAndTalmevikAssessing returns false
                // whatever the duty start date is.
                rdrCompany.blnAllowTalmevikToAssessWorkers = false;
                rdrCompany.lngFKAEPensionSchemeType = 0;
                rdrCompany.dtmThreeYearAnniversary = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.blnStagingAssesmentRun = false;
                rdrCompany.lngEmploymentAllowance = 0;
                rdrCompany.strCOTAXUTR = "";
                rdrCompany.strSAUTR = "";
                rdrCompany.lngFKBankAccountHMRC = 0;
                rdrCompany.blnUseBankForHMRCREpayments = false;
                rdrCompany.blnBankAccountDetailsSentToHMRC = false;
                rdrCompany.dtmEmpAllowSubmissionDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.blnMicroEmployerTempRelaxation = false;
                rdrCompany.blnPostponeAssessonStaging = false;
                rdrCompany.blnPostponeNewEmployees = false;
                rdrCompany.blnEnableEJPostponement = false;
                // GetenmPRPDefinitionFromPRPalignedToTaxperiod maps false to the PayPeriod
                // definition.
                rdrCompany.blnPRPalignedToTaxperiod = false;
                rdrCompany.blnProRataAgreement = false;
                rdrCompany.dtmDelayAssessmentDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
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
                // GetCompanyEmailDeliveryMethod casts this stored 0 to the delivery-method enum.
                rdrCompany.lngEmailDeliveryMethodEnum = 0;
                rdrCompany.strEmailSmtpServer = "";
                rdrCompany.lngEmailSmtpPortNo = 0;
                rdrCompany.strEmailLoginName = "";
                rdrCompany.strEmailLoginPassword = "";
                rdrCompany.strEmailSenderName = "";
                rdrCompany.dblBFEmpAllowance = 0;
                rdrCompany.lngEASetAndEPSSubmittedPeriod = 0;
                rdrCompany.blnEmailSmtpSSL= false;
                rdrCompany.strEmailSenderAddress = "";
                rdrCompany.dtmLastDateOfReportedInactivity = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.strEmailSubject = "";
                rdrCompany.strEmailMessage = "";
                rdrCompany.lngenmPortalStatus = 0;
                // Set to 0. The creation methods pass this column, converted to int, to
                // SavePortalCompanyRelatedTables, so a row still at 0 sends 0 there.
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
                rdrCompany.dtmNextThreeYearAnniversary = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.lngFKLUInvoiceFrequency = 0;
                rdrCompany.lngenmInvoiceMethod = 0;
                rdrCompany.lngInvoiceDueDays = 0;
                rdrCompany.lngenmAutoChaseLevel = 0;
                rdrCompany.blnVATApplicable = false;
                // A row left false here is one the DAL's invoicing-enabled query, reached through
                // GetCompaniesThatHaveInvoicingEnabled, would test against.
                rdrCompany.blnEnableInvoicing = false;
                rdrCompany.strInvoicePrefix = "";
                rdrCompany.strInvoiceSuffix = "";
                rdrCompany.lngInvoiceNumberSeed = 0;
                rdrCompany.lngenmPayPeriodPRPType = 0;
                rdrCompany.strAutoEnrolmentLetter = "";
                rdrCompany.strAutoEnrolmentInsert = "";
                rdrCompany.strNonEnrolmentLetter = "";
                rdrCompany.strPostponementLetter = "";
                rdrCompany.dtmLastSyncedWithPensionProvider = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // IsReenrolmentDateSet compares this column against GalneRen's default-date
                // constant.
                rdrCompany.dtmReEnrolmentDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrCompany.strCompaniesHouseNumber = "";
                rdrCompany.strMiraRexLetterCode = "";
                rdrCompany.blnCompanyAutoEnrolmentSettingsSelected = false;
                rdrCompany.blnQualifyingEarningsConfigured = false;
                rdrCompany.lngenmNetToGrossPensionOperation = 0;
                rdrCompany.strAccountingReference = "";
                rdrCompany.lngenmBillingModel = 0;
                rdrCompany.lngWFKPortalRegistration = 0;
                rdrCompany.lngenmApprenticeLevyClaimStatus = 0;
                rdrCompany.dblApprenticeLevyAllowance = System.Convert.ToDouble(15000);
                rdrCompany.dblBFApprenticeLevyPaid = 0;
                rdrCompany.lngApprenticeLevyBFPeriod = 0;
                rdrCompany.blnAERedeclarationOfComplianceSubmitted = false;
                rdrCompany.dblInvoiceDiscountAmount = 0;
                rdrCompany.blnBasicPlusHolidayInUmbrellaEarnings = false;
                rdrCompany.dblApprenticeLevyOverride = 0;
                rdrCompany.dblApprenticeLevyAllowanceOverride = 0;
                rdrCompany.lngenmInvoiceDateOption = 0;
                rdrCompany.strBACSReference = "";
                rdrCompany.lngenmPortalSynchronisation = 0;
                rdrCompany.lngenmEmployeePortalAccess = 0;
                rdrCompany.lngenmEmployeePayslipReleaseTiming = 0;
                rdrCompany.lngenmEmployeeP60ReleaseTiming = 0;
                rdrCompany.lngenmEmployeeP45ReleaseTiming = 0;
                rdrCompany.lngenmPayslipType = 0;
                rdrCompany.lngenmCompanyPortalAccess = 0;
                rdrCompany.lngenmAllowCompanyToSetRemittancePaid = 0;
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// This procedure will get a row based on the PK for table tblCompany 
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetCompanyRow(int vintPK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // The single-row read used by most lookups in this class. Callers take true to mean
            // that rdtCompany holds the company at index 0.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectRow(vintPK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetCompanyRows(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Reached through GetAllCompanies for the All selection. rdtCompany is passed by ref,
            // so the DAL fills the caller's own table.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectRows(ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete a row based on the PK for table tblCompany 
        /// </summary>
        /// <param name="vintPK"></param>
        /// <returns>boolean</returns>
        public bool DeleteCompanyRow(int vintPK)
        {
            // Deletes through the DAL by PK only. This method touches no related rows, such as the
            // bank accounts and contact that SetCompanyForeignKeys created.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <returns>boolean</returns>
        public bool DeleteCompanyRows()
        {
            // Takes no key, so the DAL call it makes carries no filter from this layer.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// This procedure will insert a row for table tblCompany 
        /// </summary>
        /// <param name="vdrCompany"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>boolean</returns>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs first. When ValidateCompany returns false, the DAL is never called,
            // rintPKRowJustInserted keeps its value, and the reasons are in rlsBLLMessage.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();
            clsCompanyValidate objCompanyValidate = new clsCompanyValidate();

            try
            {
                // The same validator also gates both UpdateRow overloads, so insert and update
                // apply the same rules.
                if (objCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.InsertRow(vdrCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will insert a row for table tblCompany 
        /// </summary>
        /// <param name="vdrCompany"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>boolean</returns>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Transactional form of InsertRow: the same validation, then the insert runs on rcnn
            // inside rtrn, and nothing is committed here.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();
            clsCompanyValidate objCompanyValidate = new clsCompanyValidate();

            try
            {
                if (objCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.InsertRow(vdrCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will update a row for table tblCompany 
        /// </summary>
        /// <param name="vdrCompany"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>boolean</returns>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation gates the update the same way it gates InsertRow. No key is returned,
            // because the row already carries its PK.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();
            clsCompanyValidate objCompanyValidate = new clsCompanyValidate();

            try
            {
                if (objCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.UpdateRow(vdrCompany);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will update a row for table tblCompany 
        /// </summary>
        /// <param name="vdrCompany"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>boolean</returns>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Update on the caller's connection and transaction; a failed validation skips the DAL
            // and leaves the transaction untouched.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();
            clsCompanyValidate objCompanyValidate = new clsCompanyValidate();

            try
            {
                if (objCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.UpdateRow(vdrCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will take the relevant decision whether to Update or Insert a row for table tblCompany 
        /// </summary>
        /// <param name="vdrCompany"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>boolean</returns>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Chooses by lngPKCompany: above 0 means update, 0 or below means insert. For example,
            // a row with PK 17 is updated and rintPKRowJustInserted is left alone; a new row with
            // PK 0 is inserted and its new key is returned there.
            bool blnReturn = true;

            try
            {
                // The test is strictly greater than 0, so a negative key is also treated as a new
                // row and inserted.
                if (vdrCompany.lngPKCompany > 0)
                {
                    blnReturn = UpdateRow(vdrCompany, ref rlsBLLMessage);
                }
                else
                {
                    blnReturn = InsertRow(vdrCompany, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will take the relevant decision whether to Update or Insert a row for table tblCompany 
        /// </summary>
        /// <param name="vdrCompany"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>boolean</returns>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Same insert-or-update rule, passing rcnn and rtrn through. The company-creation
            // methods use this overload, while GenerateStoreAndEmailPasswordForCompany uses the
            // one without a transaction.
            bool blnReturn = true;

            try
            {
                if (vdrCompany.lngPKCompany > 0)
                {
                    blnReturn = UpdateRow(vdrCompany, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = InsertRow(vdrCompany, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKBankAccount(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Matches lngFKBankAccount only. The second account that SetCompanyForeignKeys creates
            // is stored in lngFKBankAccountHMRC and has its own method below.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKBankAccount(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetCompanyForeignKeys copies this key from the default company, so companies created
            // through it share the key until it is edited.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKLUPayFrequency(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKLUBACSFileFormat(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Another key that SetCompanyForeignKeys takes from the default-company row when that
            // row is found.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKLUBACSFileFormat(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKContact(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Each company created through SetCompanyForeignKeys gets its own new contact row, so
            // the key normally appears on one company.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKContact(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKPayslipReport(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // The payslip report key comes from the default company; clsCompanyExportFields also
            // reads the default's key to find the payslip type.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKPayslipReport(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKTaxDistrict(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // The district key that GetCompanyTaxReference follows; it is copied from the default
            // company when a company is created.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKTaxDistrict(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKSection(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // GetAllCompaniesInSection uses this filter for Section selections.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKSection(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKCompanyExtension(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetCompanyForeignKeys fills this column from the default-company row.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKCompanyExtension(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKRTILog(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetCompanyForeignKeys writes 0 into this column, so vintFK 0 asks for companies
            // still holding that value.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKRTILog(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // One of the eight keys copied from the default company in SetCompanyForeignKeys.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKLUPaymentMethod(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Set to 0 by both SetRowDefaults and SetCompanyForeignKeys.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKLUPensionSchemeType(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKLUNICode(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Copied from the default company's NI code key during creation.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKLUNICode(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKPensionFund(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetCompanyForeignKeys stores 0 in this key.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKPensionFund(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKContactBureau(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetCompanyForeignKeys stores 0 in this key.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKContactBureau(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKAdditionDeductionForiegnTax(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetCompanyForeignKeys stores 0 in this key; the Foriegn spelling matches the DAL
            // method and column names.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKAdditionDeductionForiegnTax(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKAEPensionSchemeType(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetCompanyForeignKeys stores 0 in this key.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKAEPensionSchemeType(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKBankAccountHMRC(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Finds the companies holding a given key in lngFKBankAccountHMRC, the second
            // bank-account key that SetCompanyForeignKeys assigns.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKBankAccountHMRC(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByFKLUInvoiceFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // SetRowDefaults sets this key to 0, and SetCompanyForeignKeys does not assign it
            // directly.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByFKLUInvoiceFrequency(vintFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vlngWFK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByWFKPortalRegistration(long vlngWFK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Takes a long, unlike the int keys of the other filters, and passes it to the DAL
            // unchanged.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByWFKPortalRegistration(vlngWFK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // venm is the enum's integer value, passed as an int; SetRowDefaults stores 0 for
            // portal status.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumPortalStatus(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumPortalRowStatus(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // The portal row status enum value goes to the DAL as an int; rows with SetRowDefaults
            // values hold 0.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumPortalRowStatus(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumMonthlyPayslipDateSetting(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the monthly payslip-date setting enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumMonthlyPayslipDateSetting(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumWeekInMonth(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the week-in-month enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumWeekInMonth(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumDayOfWeek(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the day-of-week enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumDayOfWeek(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumInvoiceMethod(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the invoice-method enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumInvoiceMethod(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumAutoChaseLevel(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the auto-chase level enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumAutoChaseLevel(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumPayPeriodPRPType(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the pay-period PRP type; the export class carries the same column as
            // lngenmPayPeriodPRPType.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumPayPeriodPRPType(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumNetToGrossPensionOperation(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the net-to-gross pension operation enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumNetToGrossPensionOperation(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumBillingModel(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the billing-model enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumBillingModel(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumApprenticeLevyClaimStatus(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the apprentice levy claim status enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumApprenticeLevyClaimStatus(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumInvoiceDateOption(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the invoice-date option enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumInvoiceDateOption(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }


        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumPortalSynchronisation(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the portal synchronisation enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumPortalSynchronisation(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumEmployeePortalAccess(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the employee portal access enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumEmployeePortalAccess(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumEmployeePayslipReleaseTiming(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the payslip release timing enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumEmployeePayslipReleaseTiming(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumEmployeeP60ReleaseTiming(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the P60 release timing enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumEmployeeP60ReleaseTiming(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumEmployeeP45ReleaseTiming(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the P45 release timing enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumEmployeeP45ReleaseTiming(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumPayslipType(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the payslip type enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumPayslipType(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumCompanyPortalAccess(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the company portal access enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumCompanyPortalAccess(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="venm"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>
        public bool GetRowsByEnumAllowCompanyToSetRemittancePaid(int venm, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // Filters by the remittance-paid permission enum value, given as an int.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByEnumAllowCompanyToSetRemittancePaid(venm, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will get all rows for table tblCompany 
        /// </summary>
        /// <param name="vlngWPK"></param>
        /// <param name="rdtCompany"></param>
        /// <returns>boolean</returns>		
        public bool GetRowsByWPKCompany(int vlngWPK, ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable rdtCompany)
        {
            // The lookup behind GetCompanyPKFromWPK. Its key is an int here, although the creation
            // methods convert lngWPKCompany with Convert.ToInt32.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.SelectByWPKCompany(vlngWPK, ref rdtCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }
        // End of GetRows methods 


        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            // Delete counterpart of GetRowsByFKBankAccount. Calling that method with the same key
            // first shows which rows the key selects.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKBankAccount(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            // Deletes by pay-frequency key. Because creation copies this key from the default
            // company, one value can be shared by many companies.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKLUBACSFileFormat(int vintFK)
        {
            // Deletes by BACS file format key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKLUBACSFileFormat(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKContact(int vintFK)
        {
            // Deletes by contact key. This layer does not remove the contact row itself.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKContact(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKPayslipReport(int vintFK)
        {
            // Deletes by payslip report key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKPayslipReport(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKTaxDistrict(int vintFK)
        {
            // Deletes by tax district key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKTaxDistrict(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKSection(int vintFK)
        {
            // Deletes by section key, the same key GetAllCompaniesInSection reads.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKSection(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKCompanyExtension(int vintFK)
        {
            // Deletes by company extension key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKCompanyExtension(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            // Deletes by RTI log key. Companies created through SetCompanyForeignKeys hold 0
            // there.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKRTILog(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            // Deletes by payment method key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            // Deletes by LU pension scheme type key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            // Deletes by NI code key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKLUNICode(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            // Deletes by pension fund key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKPensionFund(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKContactBureau(int vintFK)
        {
            // Deletes by contact bureau key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKContactBureau(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKAdditionDeductionForiegnTax(int vintFK)
        {
            // Deletes by foreign-tax addition key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKAdditionDeductionForiegnTax(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKAEPensionSchemeType(int vintFK)
        {
            // Deletes by AE pension scheme type key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKAEPensionSchemeType(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKBankAccountHMRC(int vintFK)
        {
            // Deletes by the HMRC bank-account key. This layer does not remove the bank-account
            // row itself.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKBankAccountHMRC(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByFKLUInvoiceFrequency(int vintFK)
        {
            // Deletes by invoice frequency key through the DAL.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByFKLUInvoiceFrequency(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// This procedure will delete all rows for table tblCompany 
        /// </summary>
        /// <param name="vlngWFK"></param>
        /// <returns>boolean</returns>		
        public bool DeleteRowsByWFKPortalRegistration(long vlngWFK)
        {
            // Deletes by portal registration key, passing the long on unchanged.
            bool blnReturn = true;
            DORVAVO.clsDALCompany objDAL = new DORVAVO.clsDALCompany();

            try
            {
                blnReturn = objDAL.DeleteByWFKPortalRegistration(vlngWFK);
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnReturn = false;
                throw SQLExc;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        // End of DeleteRowsByFK methods
        
        #region Export Classes 
        public class clsCompanyExport : BRASAVEL.clsExport.clsExportFilefromDataTable
        {
            /// <summary>
            /// Override of the base export's per-field check. It delegates to
            /// clsCompanyValidate.ValidateCompanyByFieldName with the field name and value, and
            /// returns false when that check fails.
            /// </summary>
            public override bool ValidateField(string strFieldName, string strFieldValue, ref List<GalneRen.Generic.clsMessage> rlsMessage)
            {
                bool blnResult = true;
                BRASAVEL.clsCompanyValidate objclsCompanyValidate = new BRASAVEL.clsCompanyValidate();

                try
                {
                    // Any messages the validator produces are added to the same rlsMessage list
                    // the export passes in.
                    if (!objclsCompanyValidate.ValidateCompanyByFieldName(strFieldName, strFieldValue, ref rlsMessage))
                    {
                        blnResult = false;
                    }
                }
                catch (Exception Ex)
                {
                    throw Ex;
                }

                return blnResult;
            }

            public override bool CreateCSVFile(string vstrColumnHeaders, string vstrData, string vstrPath, string vstrFileName, string vstrCompanyName, bool vblnAppend, ref List<GalneRen.Generic.clsMessage> rlsMessage)
            {
                // Replaces the caller's file name with Company.csv and its append flag with false,
                // then writes only if the file does not exist yet. An existing file produces a
                // Validation message naming vstrCompanyName and no write; for a path P, the file
                // checked is P/Company.csv.
                bool blnResult = true;

                try
                {
                    // These are value parameters, so the forced name and append flag affect only
                    // this call, never the caller's variables.
                    vstrFileName = "Company.csv";
                    vblnAppend = false;

                    // The path is joined with a forward slash, so "/" separates vstrPath from the
                    // file name.
                    if (!GalneRen.Generic.clsIO.FileExists(vstrPath + "/" + vstrFileName))
                    {
                        base.CreateCSVFile(vstrColumnHeaders, vstrData, vstrPath, vstrFileName, vstrCompanyName, vblnAppend, ref rlsMessage);
                    }
                    else
                    {
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Company.CSV for " + vstrCompanyName + " already exists", GalneRen.Generic.Enums.MessageType.Validation));
                    }
                }
                catch (Exception Ex)
                {
                    throw Ex;
                }

                return blnResult;
            }

            /// <summary>
            /// One company's export data held as strings, ints and DateTimes. The constructor sets
            /// literal defaults and then overlays values read from the default-company table.
            /// </summary>
            public class clsCompanyExportFields
            {
                public string strCompanyName { get; set; }
                public string strAddress1 { get; set; }
                public string strAddress2 { get; set; }
                public string strAddress3 { get; set; }
                public string strAddress4 { get; set; }
                public string strPostcode { get; set; }
                public string strCountry { get; set; }
                public string strPhoneNumber { get; set; }
                public string strTaxDistrict { get; set; }
                public string strTaxRef { get; set; }
                public string strDescription { get; set; }
                /// <summary>
                /// [DefaultValue(0)] is component-model metadata only. The 0 these int properties
                /// start with comes from the int type itself, and SetDefaultValues may replace some
                /// of them.
                /// </summary>
                [DefaultValue(0)]
                public int lngNICMethod { get; set; }
                [DefaultValue(0)]
                public int lngCalculationType { get; set; }
                public string strBankName { get; set; }
                public string strBankSortCode { get; set; }
                public string strBankBranch { get; set; }
                public string strBankAccountNo { get; set; }
                public string strBankAccountName { get; set; }
                public string strBSocRollNo { get; set; }
                public string strBOBSAutopayNo { get; set; }
                public string strPayFrequency { get; set; }
                public string strClientNumber { get; set; }
                public string strSection { get; set; }
                public string strEmailAddress { get; set; }
                public string strAccountOfficeRef { get; set; }
                public string strAccountOffice { get; set; }
                public string strEmailPassword { get; set; }
                public string strUserDefinedLabel1 { get; set; }
                public string strUserDefinedLabel2 { get; set; }
                public string strUserDefinedLabel3 { get; set; }
                public string strUserDefinedLabel4 { get; set; }
                public string strUserDefinedLabel5 { get; set; }
                public string strECON { get; set; }
                public string strECONSuffix { get; set; }
                [DefaultValue(0)]
                public int lngPayslipType { get; set; }
                public string strCOTAXUTR { get; set; }
                public string strSAUTR { get; set; }
                public DateTime dtmDutyStart { get; set; }
                public string strPensionFundName { get; set; }
                /// <summary>
                /// Yes-or-no options are exported as text, and the constructor starts each one at
                /// "NO".
                /// </summary>
                public string strAllowTalmevikToAssessWorkers { get; set; }
                public string strAEGroup { get; set; }
                public string strPaymentSource { get; set; }
                public string strPostponeAssessonStaging { get; set; }
                [DefaultValue(0)]
                public int lngWeeklyPostponement { get; set; }
                [DefaultValue(0)]
                public int lngTwoWeeklyPostponement { get; set; }
                [DefaultValue(0)]
                public int lngFourWeeklyPostponement { get; set; }
                [DefaultValue(0)]
                public int lngMonthlyPostponement { get; set; }
                public string strDefineOwnPostponementOnStaging { get; set; }
                public DateTime dtmDelayAssessmentDate { get; set; }
                public string strPostponeNewEmployees { get; set; }
                [DefaultValue(0)]
                public int lngWeeklyPostponementNewEmp { get; set; }
                [DefaultValue(0)]
                public int lngTwoWeeklyPostponementNewEmp { get; set; }
                [DefaultValue(0)]
                public int lngFourWeeklyPostponementNewEmp { get; set; }
                [DefaultValue(0)]
                public int lngMonthlyPostponementNewEmp { get; set; }
                public string strWholeMonthPostponementOnNewEmp { get; set; }
                /// <summary>
                /// Unlike its neighbours, this int property has no DefaultValue attribute, but it
                /// also starts at 0.
                /// </summary>
                public int lngPostponeAllNewEmps { get; set; }
                public string strEnableEJPostponement { get; set; }
                [DefaultValue(0)]
                public int lngWeeklyPostponementEJ { get; set; }
                [DefaultValue(0)]
                public int lngTwoWeeklyPostponementEJ { get; set; }
                [DefaultValue(0)]
                public int lngFourWeeklyPostponementEJ { get; set; }
                [DefaultValue(0)]
                public int lngMonthlyPostponementEJ { get; set; }
                public string strWholeMonthPostponementOnEJ { get; set; }
                [DefaultValue(0)]
                public int lngPostponeAllEJs { get; set; }
                public string strProRataAgreement { get; set; }
                [DefaultValue(0)]
                public int lngenmPayPeriodPRPType { get; set; }
               

                /// <summary>
                /// Order matters: the literal defaults are set first and SetDefaultValues runs
                /// last, so the default company's pay frequency and section replace "Monthly" and
                /// "" when they are found. Every construction repeats the default-company lookups,
                /// once per object built.
                /// </summary>
                public clsCompanyExportFields()
                {
                    strCompanyName = "";
                    strAddress1 = "";
                    strAddress2 = "";
                    strAddress3 = "";
                    strAddress4 = "";
                    strPostcode = "";
                    // Country starts as "UK", and the lookup-style text fields start as "(None)",
                    // the same name SetCompanyForeignKeys uses to find the placeholder bank.
                    strCountry = "UK";
                    strPhoneNumber = "";
                    strTaxDistrict = "(None)";
                    strTaxRef = "";
                    strDescription = "";

                    strBankName = "(None)";
                    strBankSortCode = "";
                    strBankBranch = "(None)";
                    strBankAccountNo = "";
                    strBankAccountName = "";
                    strBSocRollNo = "";
                    strBOBSAutopayNo = "";
                    strPayFrequency = "Monthly";

                    strClientNumber = "";
                    strSection = "";
                    strEmailAddress = "";
                    strAccountOfficeRef = "";
                    strAccountOffice = "";
                    strEmailPassword = "";
                    strUserDefinedLabel1 = "";
                    strUserDefinedLabel2 = "";
                    strUserDefinedLabel3 = "";
                    strUserDefinedLabel4 = "";
                    strUserDefinedLabel5 = "";
                    strECON = "";
                    strECONSuffix = "";
                    strCOTAXUTR = "";
                    strSAUTR = "";
                    strPensionFundName = "";
                    strPaymentSource = "(None)";
                    strAEGroup = "(None)";
                    // Uses the shared _OLD sentinel, not the DORVAVO default that
                    // SetRowDefaults puts on the company row.
                    dtmDutyStart = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
                    dtmDelayAssessmentDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
                    strAllowTalmevikToAssessWorkers = "NO";
                    strAllowTalmevikToAssessWorkers = "NO";

                    strPostponeAssessonStaging = "NO";
                    strDefineOwnPostponementOnStaging = "NO";
                    strPostponeNewEmployees = "NO";
                    strWholeMonthPostponementOnNewEmp = "NO";
                    strEnableEJPostponement = "NO";
                    strWholeMonthPostponementOnEJ = "NO";
                    strProRataAgreement = "NO";

                    // Runs after all literal assignments, so any value it finds wins over the
                    // constructor's text.
                    SetDefaultValues();
                }

                /// <summary>
                /// Set default values from Default company
                /// </summary>
                public void SetDefaultValues()
                {
                    // Runs three independent lookups: pay frequency text, section text, and the
                    // first default-company row's NIC method, calculation type and four
                    // postponement counts. Each lookup overwrites its fields only when it returns
                    // true.
                    DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable dtblDefaultCompany = new DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable();
                    BRASAVEL.clsDefaultCompany objclsDefaultCompany = new BRASAVEL.clsDefaultCompany();
                    BRASAVEL.clsReport objclsReport = new clsReport();
                    string strSection  = "";
                    string strPayFrequency = "";
                    GalneRen.Reports.Enums.ReportPayslipType enmPayslipType = GalneRen.Reports.Enums.ReportPayslipType.NotSet;

                    try
                    {
                        // A false from this lookup leaves strPayFrequency as "Monthly" from the
                        // constructor.
                        if (objclsDefaultCompany.GetPayFrequency(ref strPayFrequency))
                        {
                            this.strPayFrequency = strPayFrequency;
                        }

                        if (objclsDefaultCompany.GetSection(ref strSection))
                        {
                            this.strSection = strSection;
                        }

                        // Only the four standard postponement counts are copied. The new-employee
                        // and EJ postponement counts keep 0.
                        if (objclsDefaultCompany.GetDefaultCompanyRows(ref dtblDefaultCompany))
                        {
                            this.lngNICMethod = dtblDefaultCompany[0].lngNICMethod;
                            this.lngCalculationType = dtblDefaultCompany[0].lngCalculationType;
                            this.lngWeeklyPostponement = dtblDefaultCompany[0].lngWeeklyPostponement;
                            this.lngTwoWeeklyPostponement = dtblDefaultCompany[0].lngTwoWeeklyPostponement;
                            this.lngFourWeeklyPostponement = dtblDefaultCompany[0].lngFourWeeklyPostponement;
                            this.lngMonthlyPostponement = dtblDefaultCompany[0].lngMonthlyPostponement;
                        }

                        // This step reads dtblDefaultCompany[0] outside the preceding check, so it
                        // needs a default-company row to exist; with an empty table the index
                        // throws. When a report enum is found for the default payslip report key,
                        // its int value becomes lngPayslipType.
                        if (objclsReport.GetReportEnumByReportKey(dtblDefaultCompany[0].lngFKPayslipReport, ref enmPayslipType))
                        {
                            this.lngPayslipType = (int)enmPayslipType;
                        }
                    }
                    catch (Exception Ex)
                    {
                        throw Ex;
                    }
                }
            }
        }
        #endregion
    }
}
