/*
 * Business-layer wrapper around the end-of-year total rows held in the typed dstEOYTotal table,
 * one row per company per month number. Most methods create a fresh clsDALEOYTotal for each call
 * and return its boolean result, so the class has no fields and no state carries over between
 * calls. Inserts and updates first run clsEOYTotalValidate, which can add messages to the caller's
 * list, and reach the database only if it passes. SaveRow picks insert or update from the row's
 * primary key, and the overloads that take a SqlConnection and SqlTransaction let several writes
 * share the caller's transaction. Every catch block sets the result to false and rethrows, so
 * callers see either a returned boolean or the exception itself.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using GalneRen.Payroll;

namespace BRASAVEL
{
    /// <summary>
    /// Stateless facade: callers can create an instance per use, as
    /// CreateDefaultEOYTotalRowsForCompany does for its own inserts.
    /// </summary>
    public class clsEOYTotal
    {
        /// <summary>
        /// Resets the listed columns of a caller-supplied row to 0, false or an empty string,
        /// changing the caller's row object in place. It does not assign lngPKEOYTotal, so whether
        /// SaveRow later inserts or updates depends on what the caller leaves in that key. It
        /// returns true whenever it returns at all; an exception from any setter is rethrown.
        /// </summary>
        public bool SetRowDefaults(ref dstEOYTotal.tblEOYTotalRow rdrEOYTotal)
        {
            bool blnReturn = true;

            try
            {
                // Company key and month number start at 0, so a caller must set both before saving
                // a row that should belong to a real company period.
                rdrEOYTotal.lngFKCompany = 0;
                rdrEOYTotal.lngMonthNumber = 0;
                // Money and recovery columns below are doubles, all zeroed so later sums and
                // comparisons start from a known value instead of DBNull.
                rdrEOYTotal.dblTaxFunding = 0;
                rdrEOYTotal.dblSAPSMPSPPSSPFunding = 0;
                rdrEOYTotal.dblTaxCreditFunding = 0;
                rdrEOYTotal.dblIncentive = 0;
                rdrEOYTotal.dblCISDeductions = 0;
                rdrEOYTotal.dblSubContractorPayments = 0;
                rdrEOYTotal.dblIRPayments = 0;
                rdrEOYTotal.dblSSPRecovery = 0;
                rdrEOYTotal.dblSMPRecovery = 0;
                rdrEOYTotal.dblSMPNIComp = 0;
                rdrEOYTotal.dblSPPRecovery = 0;
                rdrEOYTotal.dblSPPNIComp = 0;
                rdrEOYTotal.dblSAPRecovery = 0;
                rdrEOYTotal.dblSAPNIComp = 0;
                rdrEOYTotal.dblCalculatedIRReturns = 0;
                // Flag columns start false and the correlation, status, error and note text
                // columns start as empty strings rather than null.
                rdrEOYTotal.blnAlreadySentByBacs = false;
                rdrEOYTotal.strCISMRCorrelationID = "";
                rdrEOYTotal.strCISMRStatus = "";
                rdrEOYTotal.strCISMRError = "";
                rdrEOYTotal.dblOverpaymentWithheld = 0;
                rdrEOYTotal.dblASPPRecovery = 0;
                rdrEOYTotal.dblASPPCompensation = 0;
                rdrEOYTotal.dblOSPPRecovery = 0;
                rdrEOYTotal.dblOSPPCompensation = 0;
                // The RTI log key starts at 0, which GetRowsByFKRTILog and DeleteRowsByFKRTILog
                // would treat as a key value like any other.
                rdrEOYTotal.lngFKRTILog = 0;
                rdrEOYTotal.strRTIError = "";
                rdrEOYTotal.dblNICHoliday = 0;
                rdrEOYTotal.strNotes = "";
                rdrEOYTotal.strNotes2 = "";
                rdrEOYTotal.blnP32ReportRun = false;

                // Employment allowance starts at 0; the ExecuteUpdate methods further down can
                // also set it back to 0 in the database after the row is saved.
                rdrEOYTotal.dblEmploymentAllowance = 0;

                rdrEOYTotal.dblShPPRecovery = 0;
                rdrEOYTotal.dblShPPCompensation = 0;
                
                // lngWPKEOYTotal and lngenmPortalRowStatus are reset to 0 along with the
                // allowance-due value.
                rdrEOYTotal.dblEmpAllowanceDue = 0;
                rdrEOYTotal.lngWPKEOYTotal = 0;
                rdrEOYTotal.lngenmPortalRowStatus = 0;

                // The five apprentice levy values start at 0; the YTD allowance and credit columns
                // are the ones read back by the YTD getters later in this class.
                rdrEOYTotal.dblApprenticeLevyPaid = 0;
                rdrEOYTotal.dblApprenticeLevyAllowanceYTD = 0;
                rdrEOYTotal.dblApprenticeLevyCreditYTD = 0;
                rdrEOYTotal.dblApprenticeLevyCredit = 0;
                rdrEOYTotal.dblApprenticeLevyDue = 0;
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table with the row whose key equals vintPK through
        /// clsDALEOYTotal.SelectRow and returns that method's boolean unchanged. The table is
        /// passed by reference, so the DAL may fill it in place or hand back another table
        /// instance.
        /// </summary>
        public bool GetEOYTotalRow(int vintPK, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                // Call DAL method passing in main PK & loading dataset by reference
                int intPK = vintPK;
                blnReturn = obj.SelectRow(intPK, ref rdtEOYTotal);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads rows with no key, company or month filter through SelectRows into the caller's
        /// table; the return value is the DAL's result.
        /// </summary>
        public bool GetEOYTotalRows(ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                blnReturn = obj.SelectRows(ref rdtEOYTotal);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes by primary key through the DAL and returns its result; no validation runs and
        /// nothing is checked before the delete.
        /// </summary>
        public bool DeleteEOYTotalRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                // Call DAL method passing in main PK
                int intPK = vintPK;
                blnReturn = obj.DeleteRow(intPK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Takes no key at all, so whatever DeleteRows removes is not narrowed by company, month or
        /// RTI log.
        /// </summary>
        public bool DeleteEOYTotalRows()
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                blnReturn = obj.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates the row before any database work. If ValidateEOYTotal returns false, the
        /// method returns false without calling the DAL, rintPKRowJustInserted keeps the caller's
        /// value, and the reasons are expected in rlsBLLMessage. If it passes, the DAL inserts the
        /// row and writes the new key into rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALEOYTotal objDAL = new clsDALEOYTotal();
            clsEOYTotalValidate objValidate = new clsEOYTotalValidate();

            try
            {
                // Validate the row to insert
                if (objValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    // Call DAL method
                    blnReturn = objDAL.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed so return false
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-insert flow as the overload above, but the DAL uses the caller's
        /// connection and transaction. This method neither opens, commits nor rolls back; the
        /// caller owns the transaction, and a failed validation leaves it untouched for the caller
        /// to decide on.
        /// </summary>
        public bool InsertRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALEOYTotal objDAL = new clsDALEOYTotal();
            clsEOYTotalValidate objValidate = new clsEOYTotalValidate();

            try
            {
                // Validate the row to insert
                if (objValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    // Call DAL method
                    blnReturn = objDAL.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Validation failed so return false
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates and then updates an existing row on the DAL's own connection. A failed
        /// validation returns false with no database call. The row's key selects the record to
        /// change inside the DAL.
        /// </summary>
        public bool UpdateRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALEOYTotal objDAL = new clsDALEOYTotal();
            clsEOYTotalValidate objValidate = new clsEOYTotalValidate();

            try
            {
                // Validate the row to update
                if (objValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    // Call DAL method
                    blnReturn = objDAL.UpdateRow(vdrEOYTotal);
                }
                else
                {
                    // Validation failed so return false
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow: validation is the same, and the update is sent through
        /// the caller's connection and transaction, which this method leaves open and uncommitted.
        /// </summary>
        public bool UpdateRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALEOYTotal objDAL = new clsDALEOYTotal();
            clsEOYTotalValidate objValidate = new clsEOYTotalValidate();

            try
            {
                // Validate the row to update
                if (objValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    // Call DAL method
                    blnReturn = objDAL.UpdateRow(vdrEOYTotal, ref rcnn, ref rtrn);
                }
                else
                {
                    // Validation failed so return false
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Chooses the operation from the row's key: a key above 0 means the row already exists and
        /// is updated, while 0 or a negative key means it is inserted. For example, a key of 57
        /// calls UpdateRow and leaves rintPKRowJustInserted as passed; a key of 0 calls InsertRow,
        /// which sets it to the new key on success. Either path validates first.
        /// </summary>
        public bool SaveRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool objReturn = true;
            try
            {
                // The key test is the only thing that separates insert from update, so a row
                // copied from an existing one keeps its key and is updated, not duplicated.
                if (vdrEOYTotal.lngPKEOYTotal > 0)
                {
                    objReturn = UpdateRow(vdrEOYTotal, ref rlsBLLMessage);
                }
                else
                {
                    objReturn = InsertRow(vdrEOYTotal, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }
            return objReturn;
        }


        /// <summary>
        /// Same key-based choice as the SaveRow above, routed to the transactional InsertRow or
        /// UpdateRow so the save joins the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool objReturn = true;
            try
            {
                if (vdrEOYTotal.lngPKEOYTotal > 0)
                {
                    objReturn = UpdateRow(vdrEOYTotal, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    objReturn = InsertRow(vdrEOYTotal, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }
            return objReturn;
        }

        /// <summary>
        /// Loads all rows for one company key into the caller's table through SelectByFKCompany;
        /// several rows, such as months 0 to 12, may come back for a single company.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                // Call DAL method passing FK & loading dataset by reference
                int intFK = vintFK;
                blnReturn = obj.SelectByFKCompany(intFK, ref rdtEOYTotal);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads the rows linked to one RTI log key; rows still holding the default key 0 would
        /// match a call with vintFK equal to 0.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                // Call DAL method passing FK & loading dataset by reference
                int intFK = vintFK;
                blnReturn = obj.SelectByFKRTILog(intFK, ref rdtEOYTotal);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes every row for one company key through the DAL, with no validation and no
        /// transaction parameter, so it commits independently of any caller transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                // Call DAL method passing FK
                int intFK = vintFK;
                blnReturn = obj.DeleteByFKCompany(intFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes the rows linked to one RTI log key, again on the DAL's own connection.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                // Call DAL method passing FK
                int intFK = vintFK;
                blnReturn = obj.DeleteByFKRTILog(intFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// Creates the default set of period rows for a new company inside the caller's
        /// transaction. The loop runs for i = 0 to 12 inclusive, so 13 rows are inserted: month 0
        /// plus months 1 to 12. Each row gets only the company key and month number set here;
        /// SetRowDefaults is not called, so other columns keep what NewRow gives them. Every insert
        /// reassigns blnReturn, so the value returned is the result of the last insert, for month
        /// 12.
        /// </summary>
        public bool CreateDefaultEOYTotalRowsForCompany(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            bool blnReturn = true;
            clsEOYTotal objCls = new clsEOYTotal();
            int intPKEOYTotalJustInserted = 0;
            // The table serves only to build correctly typed new rows; NewRow does not add them to
            // the table, and the rows go straight to InsertRow.
            dstEOYTotal.tblEOYTotalDataTable tblMainTable = new dstEOYTotal.tblEOYTotalDataTable();
            dstEOYTotal.tblEOYTotalRow rowMainNew;


            try
            {
                // Process the company 13 records (Month 0 = Start of year + Month 1-12)
                for (int i = 0; i <= 12; i++)
                {
                    // Create new main row
                    rowMainNew = (dstEOYTotal.tblEOYTotalRow)tblMainTable.NewRow();

                    // Set FK
                    rowMainNew.lngFKCompany = vintPKCompany;

                    // Set up the month period for the row (0-12)
                    rowMainNew.lngMonthNumber = i;
                    
                    // Uses the transactional InsertRow, so all 13 inserts share rcnn and
                    // rtrnCompany and the caller's rollback would undo them together. A validation
                    // failure for one month does not stop the loop, and intPKEOYTotalJustInserted
                    // is overwritten on each pass.
                    blnReturn = objCls.InsertRow(rowMainNew, ref intPKEOYTotalJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            finally
            {
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the rows matching both a company key and a month number, which with one row per
        /// month as created above narrows the result to that period.
        /// </summary>
        public bool GetRowsByFKCompanyAndMonthNumber(int vintFK, int vintMonthPeriod, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                // Call DAL method passing FK & loading dataset by reference
                int intFK = vintFK;
                int intMonthPeriod = vintMonthPeriod;
                blnReturn = obj.SelectByFKCompanyAndMonthNumber(intFK, intMonthPeriod, ref rdtEOYTotal);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Reads the apprentice levy credit YTD for one company and month. If the DAL select
        /// returns true, the value from the first row of the result is copied into the ref
        /// parameter; if it returns false, the ref value keeps whatever the caller passed in and
        /// the method still returns true.
        /// </summary>
        public bool GetApprenticeLevyCreditYTDByFKCompanyAndMonthNumber(int vintFKCompany, int vintMonthPeriod, ref double rdblApprenticeLevyCreditYTD)
        {
            bool objReturn = true;
            clsDALEOYTotal objDALEOYTotal = new clsDALEOYTotal();
            dstEOYTotal.tblEOYTotalDataTable tblEOYTotal = new dstEOYTotal.tblEOYTotalDataTable();

            try
            {
                //Get Apprentice Levy Credit YTD from EOYTotal
                if (objDALEOYTotal.SelectByFKCompanyAndMonthNumber(vintFKCompany, vintMonthPeriod, ref tblEOYTotal))
                {
                    // Only row 0 is read, so if several rows matched the company and month, the
                    // later ones are ignored.
                    rdblApprenticeLevyCreditYTD = tblEOYTotal[0].dblApprenticeLevyCreditYTD;
                }
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Same lookup as the credit version, but copies dblApprenticeLevyAllowanceYTD from the
        /// first matching row; the caller's value is left unchanged when the select returns false.
        /// </summary>
        public bool GetApprenticeLevyAllowanceYTDByFKCompanyAndMonthNumber(int vintFKCompany, int vintMonthPeriod, ref double rdblApprenticeLevyAllowanceYTD)
        {
            bool objReturn = true;
            clsDALEOYTotal objDALEOYTotal = new clsDALEOYTotal();
            dstEOYTotal.tblEOYTotalDataTable tblEOYTotal = new dstEOYTotal.tblEOYTotalDataTable();

            try
            {
                //Get Apprentice Levy Allowance YTD from EOYTotal
                if (objDALEOYTotal.SelectByFKCompanyAndMonthNumber(vintFKCompany, vintMonthPeriod, ref tblEOYTotal))
                {
                    rdblApprenticeLevyAllowanceYTD = tblEOYTotal[0].dblApprenticeLevyAllowanceYTD;
                }
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Returns through the ref parameter the sum the DAL computes for apprentice levy paid, up
        /// to the given month. For month 0 or 1, or any lower number, no query runs and the sum is
        /// set to 0 with a true result. For example, month 1 gives 0 at once, while month 5 runs
        /// the DAL query and its result becomes the return value.
        /// </summary>
        public bool GetEOYTotalsCumulativeApprenticeLevyPaidByFKCompanyAndMonthNumberSUM(int vintFKCompany, int vintMonthPeriod, ref double rdblSumOfApprenticeLevyPaid)
        {
            bool objReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                if (vintMonthPeriod > 1)
                {
                    //Only run the query if the monthnumber is greater than 1
                    objReturn = obj.SelectEOYTotalsCumulativeApprenticeLevyPaidByFKCompanyAndMonthNumberSUM(vintFKCompany, vintMonthPeriod, ref rdblSumOfApprenticeLevyPaid);
                }
                else
                {
                    rdblSumOfApprenticeLevyPaid = 0;
                }
                
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Same short-circuit as the paid sum: month numbers of 1 or below give a credit sum of 0
        /// without a query, and higher months take their sum and return value from the DAL.
        /// </summary>
        public bool GetEOYTotalsCumulativeApprenticeLevyCreditByFKCompanyAndMonthNumberSUM(int vintFKCompany, int vintMonthPeriod, ref double rdblSumOfApprenticeLevyCredit)
        {
            bool objReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                if (vintMonthPeriod > 1)
                {
                    //Only run the query if the monthnumber is greater than 1
                    objReturn = obj.SelectEOYTotalsCumulativeApprenticeLevyCreditByFKCompanyAndMonthNumberSUM(vintFKCompany, vintMonthPeriod, ref rdblSumOfApprenticeLevyCredit);
                }
                else
                {
                    rdblSumOfApprenticeLevyCredit = 0;
                }
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }


        /// <summary>
        /// Passes the user key to the DAL update that sets employment allowance to 0 for the rows
        /// it selects, and returns the number of rows changed through rintRecordsUpdated. It runs
        /// outside any caller transaction.
        /// </summary>
        public bool ExecuteUpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(int vintFKUser, ref int rintRecordsUpdated)
        {
            bool objReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                objReturn = obj.UpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(vintFKUser, ref rintRecordsUpdated);
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Counterpart for calculated IR returns: the DAL sets them to 0 for the rows selected by
        /// the user key and reports the count of updated rows by reference.
        /// </summary>
        public bool ExecuteUpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(int vintFKUser, ref int rintRecordsUpdated)
        {
            bool objReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                objReturn = obj.UpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(vintFKUser, ref rintRecordsUpdated);
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Hands the period number and company key to the DAL update that clears employment
        /// allowance; which periods are affected relative to vlngPeriod is decided by the DAL, and
        /// the count of changed rows comes back through the ref parameter.
        /// </summary>
        public bool ExecuteUpdateClearEmploymentAllowanceForProceedingPeriods(int vlngPeriod, int vlngFKCompany, ref int rintRecordsUpdated)
        {
            bool objReturn = true;
            clsDALEOYTotal obj = new clsDALEOYTotal();

            try
            {
                objReturn = obj.UpdateClearEmploymentAllowanceForProceedingPeriods(vlngPeriod, vlngFKCompany, ref rintRecordsUpdated);
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }
        
        /// <summary>
        /// Delegates to clsCompany to fill the caller's table with IR payment totals for the
        /// selection object, and returns clsCompany's result; no EOY total DAL is used here.
        /// </summary>
        public bool GetIRPaymentsTotalsUsingtblSelectionKey(ref dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, clsSelectionIRRemittance vobjSelection)
        {
            bool objReturn = true;
            clsCompany objCompany = new clsCompany();

            try
            {
                //Get IR Payments totals
                objReturn = objCompany.GetIRPaymentsTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vobjSelection);
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Delegates to clsCompany with a start period, end period and user key to fill the
        /// subcontractor totals table; the period bounds are passed through unchanged.
        /// </summary>
        public bool GetSubContractorTotalsUsingtblSelectionKey(ref dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            bool objReturn = true;
            clsCompany objCompany = new clsCompany();

            try
            {
                //Get Subcontrator totals
                objReturn = objCompany.GetSubContractorTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Delegates to clsCompany for employment allowance totals over the given start and end
        /// periods and user key, returning its result unchanged.
        /// </summary>
        public bool GetEmploymentAllowanceTotals(ref dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable rdtEmploymentAllowanceTotals, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            bool objReturn = true;
            clsCompany objCompany = new clsCompany();

            try
            {
                //Get Emplaoyment Allowance totals
                objReturn = objCompany.GetEmploymentAllowanceTotals(ref rdtEmploymentAllowanceTotals, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (SqlException exc)
            {
                objReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                objReturn = false;
                throw exc;
            }

            return objReturn;
        }

        /// <summary>
        /// Fetches one EPS total for a company up to an end period from the DAL into the ref
        /// double; the return value is the DAL's success flag, not the total.
        /// </summary>
        public bool GetEPSTotalsByFKCompanyAndMonthNumber(int intPKCompany, int intEndPeriod, ref double dblEPSTotal)
        {
            clsDALEOYTotal objDALEOYTotal = new clsDALEOYTotal();
            bool blnReturn = true;

            try
            {
                blnReturn = objDALEOYTotal.SelectEPSTotalsByFKCompanyAndMonthNumber(intPKCompany, intEndPeriod, ref dblEPSTotal);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Answers true only when the EPS total lookup succeeds and the total is above 0. For
        /// example, a successful lookup returning 0 or a negative total gives false, and a lookup
        /// that returns false also gives false, since blnReturn starts false and is only set true
        /// inside both checks.
        /// </summary>
        public bool DoesCompanyHaveEPSTotalByFKCompanyAndMonthNumber(int intPKCompany, int intEndPeriod)
        {
            clsDALEOYTotal objDALEOYTotal = new clsDALEOYTotal();
            bool blnReturn = false;
            double dblEPSTotal = 0;
            try
            {
                // Reuses GetEPSTotalsByFKCompanyAndMonthNumber in this class rather than calling
                // the DAL directly, so both methods read the total the same way.
                if (GetEPSTotalsByFKCompanyAndMonthNumber(intPKCompany, intEndPeriod, ref dblEPSTotal))
                {
                    if (dblEPSTotal > 0)
                    {
                        blnReturn = true;
                    }
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        
    }
}
