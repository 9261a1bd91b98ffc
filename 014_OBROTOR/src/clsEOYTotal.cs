/*
 * Business-layer wrapper over the end-of-year total table, which holds rows keyed by company and
 * month number. Each method creates its own QUAVOLIX.clsDALEOYTotal (or clsCompany for the three
 * totals queries), forwards its arguments and returns that call's Boolean, so no state is kept
 * between calls. Insert and update run clsEOYTotalValidate first and skip the database when it
 * fails, while SaveRow chooses update or insert from the primary key without validating. Overloads
 * taking SqlConnection and SqlTransaction let a caller place several writes in one transaction, as
 * CreateDefaultEOYTotalRowsForCompany does for a company's month rows.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsEOYTotal
    {

        /// <summary>
        /// Inserts one row per month number for the given company on the caller's connection and
        /// transaction. Committing or rolling back is left to the caller, so an exception mid-loop
        /// leaves the earlier inserts pending in that transaction. rlsBLLMessage collects
        /// validation messages from every month.
        /// </summary>
        public Boolean CreateDefaultEOYTotalRowsForCompany(Int32 vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            Boolean blnReturn = true;
            // A second instance used only to reach the transactional InsertRow overload; the class
            // has no fields, so this behaves the same as calling it on this.
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            // The typed table is used only as a factory for rows with the right schema; the rows
            // are never added to it.
            QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal;
            // Receives each new key from the DAL, but it is overwritten on every pass and never
            // returned, so callers that need the keys must reload by company.
            Int32 intPK = 0;

            try
            {
                // Runs from 0 to 12 inclusive, so 13 rows are inserted, with month numbers 0, 1,
                // ..., 12.
                for (Int32 intCount = 0; intCount <= 12; intCount++)
                {
                    //create brand new row ready for us to complete
                    drEOYTotal = (QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.NewRow();

                    // Only the company key and month number are set; every other column keeps
                    // whatever NewRow gives it, not the values SetRowDefaults would assign.
                    drEOYTotal.lngFKCompany = vintPKCompany;
                    drEOYTotal.lngMonthNumber = intCount;
                    // blnReturn keeps any earlier failure, so the method reports false if any
                    // month fails. A validation failure in an earlier month does
                    // not stop the loop.
                    blnReturn = objEOYTotal.InsertRow(drEOYTotal, ref intPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany) && blnReturn;

                }

            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            finally
            {
            }

            return blnReturn;
        }

        /// <summary>
        /// Passes the company key and month number to the DAL, which fills rdtEOYTotal; the value
        /// named a period here arrives at the DAL as the month number.
        /// </summary>
        public Boolean GetRowsByFKCompanyAndMonthNumber(Int32 vintFK, Int32 vintMonthPeriod, ref QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.SelectByFKCompanyAndMonthNumber(vintFK, vintMonthPeriod, ref rdtEOYTotal);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Delegates to the DAL with the user key; the number of rows changed comes back through
        /// rintRecordsUpdated, and the Boolean is the DAL's own result.
        /// </summary>
        public Boolean ExecuteUpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(Int32 vintFKUser, ref Int32 rintRecordsUpdated)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.UpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(vintFKUser, ref rintRecordsUpdated);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same pattern as the employment allowance update above, calling the DAL's calculated IR
        /// returns update with the same user key.
        /// </summary>
        public Boolean ExecuteUpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(Int32 vintFKUser, ref Int32 rintRecordsUpdated)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.UpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(vintFKUser, ref rintRecordsUpdated);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Passes the period and company key to the DAL; despite the vlng prefix both are Int32,
        /// and the affected row count is returned through rintRecordsUpdated.
        /// </summary>
        public Boolean ExecuteUpdateClearEmploymentAllowanceForProceedingPeriods(Int32 vlngPeriod, Int32 vlngFKCompany, ref Int32 rintRecordsUpdated)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.UpdateClearEmploymentAllowanceForProceedingPeriods(vlngPeriod, vlngFKCompany, ref rintRecordsUpdated);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }


        /// <summary>
        /// Unlike the other reads, this method and the two totals methods below go through
        /// clsCompany rather than the DAL. The selection object is passed on unchanged, and the
        /// result table is filled in place through the ref parameter.
        /// </summary>
        public Boolean GetIRPaymentsTotalsUsingtblSelectionKey(ref QUAVOLIX.Datasets.Extended.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, DraleRix.Payroll.clsSelectionIRRemittance vobjSelection)
        {
            Boolean blnReturn = true;
            clsCompany objDALcompany = new clsCompany();

            try
            {
                blnReturn = objDALcompany.GetIRPaymentsTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vobjSelection);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }


        /// <summary>
        /// Start period, end period and user key are passed straight to clsCompany, which fills the
        /// caller's subcontractor totals table.
        /// </summary>
        public Boolean GetSubContractorTotalsUsingtblSelectionKey(ref QUAVOLIX.Datasets.Extended.dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            Boolean blnReturn = true;
            clsCompany objDALcompany = new clsCompany();

            try
            {
                blnReturn = objDALcompany.GetSubContractorTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }


        /// <summary>
        /// Takes the same range and user arguments as the subcontractor totals, and fills the
        /// employment allowance totals table through clsCompany.
        /// </summary>
        public Boolean GetEmploymentAllowanceTotals(ref QUAVOLIX.Datasets.Extended.dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable rdtEmploymentAllowanceTotals, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            Boolean blnReturn = true;
            clsCompany objDALcompany = new clsCompany();

            try
            {
                blnReturn = objDALcompany.GetEmploymentAllowanceTotals(ref rdtEmploymentAllowanceTotals, vintStartPeriod, vintEndPeriod, vintFKUser);

            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }


        /// <summary>
        /// Resets every listed column to zero, an empty string or false, including lngFKCompany and
        /// lngMonthNumber, so the caller must set those afterwards. lngPKEOYTotal is not touched,
        /// which matters for SaveRow: the row keeps whatever key it had and still chooses insert or
        /// update by that key.
        /// </summary>
        public Boolean SetRowDefaults(ref QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow rdrEOYTotal)
        {

            Boolean blnReturn = true;


            try
            {


                rdrEOYTotal.lngFKCompany = 0;
                rdrEOYTotal.lngMonthNumber = 0;
                rdrEOYTotal.dblTaxFunding = 0.00;
                rdrEOYTotal.dblSAPSMPSPPSSPFunding = 0.00;
                rdrEOYTotal.dblTaxCreditFunding = 0.00;
                rdrEOYTotal.dblIncentive = 0.00;
                rdrEOYTotal.dblCISDeductions = 0.00;
                rdrEOYTotal.dblSubContractorPayments = 0.00;
                rdrEOYTotal.dblIRPayments = 0.00;
                rdrEOYTotal.dblSSPRecovery = 0.00;
                rdrEOYTotal.dblSMPRecovery = 0.00;
                rdrEOYTotal.dblSMPNIComp = 0.00;
                rdrEOYTotal.dblSPPRecovery = 0.00;
                rdrEOYTotal.dblSPPNIComp = 0.00;
                rdrEOYTotal.dblSAPRecovery = 0.00;
                rdrEOYTotal.dblSAPNIComp = 0.00;
                rdrEOYTotal.dblCalculatedIRReturns = 0.00;
                rdrEOYTotal.blnAlreadySentByBacs = false;
                // String columns get empty strings rather than null, so these fields hold blank
                // text after the reset.
                rdrEOYTotal.strCISMRCorrelationID = "";
                rdrEOYTotal.strCISMRStatus = "";
                rdrEOYTotal.strCISMRError = "";
                rdrEOYTotal.dblOverpaymentWithheld = 0.00;
                rdrEOYTotal.dblASPPRecovery = 0.00;
                rdrEOYTotal.dblASPPCompensation = 0.00;
                rdrEOYTotal.dblOSPPRecovery = 0.00;
                rdrEOYTotal.dblOSPPCompensation = 0.00;
                rdrEOYTotal.lngFKRTILog = 0;
                rdrEOYTotal.strRTIError = "";
                rdrEOYTotal.dblNICHoliday = 0.0;
                rdrEOYTotal.strNotes = "";
                rdrEOYTotal.strNotes2 = "";
                rdrEOYTotal.blnP32ReportRun = false;
                rdrEOYTotal.dblEmploymentAllowance = 0.00;
                rdrEOYTotal.dblShPPRecovery = 0.00;
                rdrEOYTotal.dblShPPCompensation = 0.00;
                rdrEOYTotal.dblEmpAllowanceDue = 0.0;
                rdrEOYTotal.lngWPKEOYTotal = 0;
                rdrEOYTotal.lngenmPortalRowStatus = 0;

            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;


        }
        /// <summary>
        /// Loads the row with primary key vintPK into the caller's typed table through SelectRow,
        /// and returns that call's Boolean.
        /// </summary>
        public Boolean GetEOYTotalRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.SelectRow(vintPK, ref rdtEOYTotal);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Calls SelectRows with no filter arguments, so which rows come back is decided entirely
        /// by the DAL.
        /// </summary>
        public Boolean GetEOYTotalRows(ref QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.SelectRows(ref rdtEOYTotal);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;


        }
        /// <summary>
        /// Deletes by primary key; this method has no overload taking a connection and transaction.
        /// </summary>
        public Boolean DeleteEOYTotalRow(int vintPK)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }
        /// <summary>
        /// Calls DeleteRows with no arguments, so no key or company is passed down to limit it; the
        /// scope is whatever the DAL deletes.
        /// </summary>
        public Boolean DeleteEOYTotalRows()
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }
        /// <summary>
        /// Validation gates the insert. If ValidateEOYTotal returns false, the DAL is never called,
        /// the method returns false and rintPKRowJustInserted keeps the value passed in. Validator
        /// messages accumulate in the caller's list.
        /// </summary>
        public Boolean InsertRow(QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();
            clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objDALEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Applies the same validation gate as the overload above, but runs the insert on the
        /// caller's connection and transaction, which is how CreateDefaultEOYTotalRowsForCompany
        /// keeps its inserts together.
        /// </summary>
        public Boolean InsertRow(QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();
            clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objDALEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates first, then updates through the DAL; if validation fails, nothing is written,
        /// false is returned and the messages are left in rlsBLLMessage.
        /// </summary>
        public Boolean UpdateRow(QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();
            clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objDALEOYTotal.UpdateRow(vdrEOYTotal);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow; the caller owns the connection and transaction and must
        /// commit or roll back.
        /// </summary>
        public Boolean UpdateRow(QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();
            clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objDALEOYTotal.UpdateRow(vdrEOYTotal, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Chooses the operation from the key: an lngPKEOYTotal of 57 goes to UpdateRow, while 0 or
        /// any negative value goes to InsertRow, which returns the new key through
        /// rintPKRowJustInserted. No validation runs here, and rlsBLLMessage is neither read nor
        /// written, unlike InsertRow and UpdateRow.
        /// </summary>
        public Boolean SaveRow(QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();


            try
            {
                if (vdrEOYTotal.lngPKEOYTotal > 0)
                {
                    blnReturn = objDALEOYTotal.UpdateRow(vdrEOYTotal);
                }
                else
                {
                    blnReturn = objDALEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of SaveRow with the same key test; only the insert path passes
        /// rintPKRowJustInserted on, so after an update it keeps the caller's value.
        /// </summary>
        public Boolean SaveRow(QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();


            try
            {
                if (vdrEOYTotal.lngPKEOYTotal > 0)
                {
                    blnReturn = objDALEOYTotal.UpdateRow(vdrEOYTotal, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Loads rows for one company key through SelectByFKCompany, such as the month rows
        /// CreateDefaultEOYTotalRowsForCompany inserts.
        /// </summary>
        public Boolean GetRowsByFKCompany(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.SelectByFKCompany(vintFK, ref rdtEOYTotal);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Filters by the RTI log key through SelectByFKRTILog, filling the caller's table.
        /// </summary>
        public Boolean GetRowsByFKRTILog(int vintFK, ref QUAVOLIX.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.SelectByFKRTILog(vintFK, ref rdtEOYTotal);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Deletes by company key; this method takes no connection or transaction, so it cannot
        /// join the transaction a caller passes to CreateDefaultEOYTotalRowsForCompany.
        /// </summary>
        public Boolean DeleteRowsByFKCompany(int vintFK)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Deletes rows matching the RTI log key through DeleteByFKRTILog and returns its Boolean.
        /// </summary>
        public Boolean DeleteRowsByFKRTILog(int vintFK)
        {
            Boolean blnReturn = true;
            QUAVOLIX.clsDALEOYTotal objDALEOYTotal = new QUAVOLIX.clsDALEOYTotal();

            try
            {
                blnReturn = objDALEOYTotal.DeleteByFKRTILog(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

    }//end of class
}
