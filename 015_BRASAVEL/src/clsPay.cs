/*
 * Business-layer gateway for pay rows that sits between callers and clsDALPay, with clsPayValidate
 * checking a row before it is written. SetRowDefaults fills a new row with zeros, empty strings,
 * false and a shared default date. Reads and deletes hand their key straight to the data layer,
 * while inserts and updates validate first and reach the data layer only if validation passes.
 * SaveRow chooses between insert and update from the row's primary key. Every method creates its
 * own clsDALPay, so no state is shared between calls. The overloads that take a connection and
 * transaction let a caller group several writes in one transaction.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public partial class clsPay
    {
        /// <summary>
        /// Gives every column of a pay row a starting value so that later assignments and the
        /// validator see set values, not unset ones. Numbers become 0, flags false, strings empty
        /// and dates clsDefaultColumnValues.dtm_DEFAULT_VALUE. The row is passed by ref, but only
        /// its columns are written; the row object itself is not replaced. The method either
        /// returns true or lets an exception from a column setter reach the caller.
        /// </summary>
        public bool SetRowDefaults(ref dstPay.tblPayRow rdrPay)
        {
            bool blnReturn = true;

            try
            {
                // Each foreign-key column starts at 0. SaveRow tests only lngPKPay, so whether a
                // zero reference passes is up to clsPayValidate.ValidatePay before an insert or
                // update.
                rdrPay.lngFKEmployee = 0;
                rdrPay.lngFKDivision = 0;
                rdrPay.lngFKDepartment = 0;
                rdrPay.lngFKLocation = 0;
                rdrPay.lngFKLUTaxYear = 0;
                rdrPay.lngFKLUPayFrequency = 0;
                rdrPay.lngFKLUNICode = 0;
                rdrPay.lngFKLUPaymentMethod = 0;
                // Flags start as false, so a new row begins with every mode and option switched
                // off until the caller sets them.
                rdrPay.blnQPayMode = false;
                rdrPay.lngTaxWM = 0;
                rdrPay.lngPayWM = 0;
                // Date columns use the shared default constant, not DateTime.MinValue or DBNull.
                // Any code that checks whether a date has been entered must compare against this
                // same constant.
                rdrPay.dtmPayDate   = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // Text columns start as empty strings, not null, so code that reads them before
                // the caller assigns a value gets "".
                rdrPay.strTaxCode = "";
                rdrPay.blnCumulativeTaxBasis = false;
                rdrPay.blnDirector = false;
                rdrPay.dtmDirectorDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // The brought-forward amounts all start at 0, so a row saved without them carries
                // no earlier totals into its sums.
                rdrPay.dblBFNIEarnings = 0;
                rdrPay.dblBFNIGrs = 0;
                rdrPay.dblBFSSP = 0;
                rdrPay.dblBFSMP = 0;
                rdrPay.dblBFSPP = 0;
                rdrPay.dblBFSAP = 0;
                rdrPay.dblBFSLoan = 0;
                rdrPay.dblBFWFTC = 0;
                rdrPay.dblP45GP = 0;
                rdrPay.dblP45Tax = 0;
                rdrPay.dblBFGP = 0;
                rdrPay.dblBFTax = 0;
                rdrPay.dblBFKTax = 0;
                rdrPay.dblBFRound = 0;
                rdrPay.dblBFHolsTaken = 0;
                // Basic hours, rate and pay each start independently at 0. Nothing here derives
                // one from the others, so the caller must set all three consistently.
                rdrPay.dblBasicHrs = 0;
                rdrPay.dblBasicRate = 0;
                rdrPay.dblBasicPay = 0;
                rdrPay.dblProRataDaysWorked = 0;
                rdrPay.dblProRataDaysInPeriod = 0;
                // The SSP columns mix whole-number day counts (lng...) with money amounts
                // (dbl...). Both kinds start at 0.
                rdrPay.lngSSPDays = 0;
                rdrPay.dblSSPAmount = 0;
                rdrPay.lngSSPStdDays = 0;
                rdrPay.lngSSPBasicAdj = 0;
                rdrPay.dblSSP = 0;
                rdrPay.dblSMP = 0;
                rdrPay.dblSPP = 0;
                rdrPay.dblSAP = 0;
                rdrPay.dblSMPReclaim = 0;
                rdrPay.dblHolDays = 0;
                rdrPay.blnCalculateStudentLoan = false;
                rdrPay.dblSLoanDedn = 0;
                rdrPay.dblNICars = 0;
                rdrPay.dblTaxGrs = 0;
                rdrPay.dblNIEE = 0;
                rdrPay.dblNIER = 0;
                rdrPay.dblNITotal = 0;
                rdrPay.dblNIEeRebate = 0;
                rdrPay.dblNIErRebate = 0;
                rdrPay.dblTax = 0;
                rdrPay.dblNIEeRefund = 0;
                rdrPay.dblNIErRefund = 0;
                rdrPay.strNIRefundNICode = "";
                // Net pay, pay for period and the carried-forward amounts start at 0. Any figure
                // computed from them stays 0 until the caller fills them in.
                rdrPay.dblNetPay = 0;
                rdrPay.dblPayForPeriod = 0;
                rdrPay.dblPayCF = 0;
                rdrPay.lngCFPeriods = 0;
                rdrPay.dblKTaxUnpaid = 0;
                rdrPay.dblGrossPay = 0;
                rdrPay.dblTaxCredits = 0;
                rdrPay.dblPensionDeductions = 0;
                rdrPay.dblOtherDeductions = 0;
                rdrPay.dblCFRound = 0;
                rdrPay.lngNoWksPay = 0;
                rdrPay.blnGrossToNet = false;
                rdrPay.blnExactNICMethod = false;
                // Pay status starts at 0. GetRowsForPayStatusNoneByFKEmployee, near the end of
                // this class, selects rows by a pay-status condition. Which stored value that
                // condition matches is decided in clsDALPay.
                rdrPay.lngPayStatus = 0;
                // The three pay-back-process links start at 0. They are the same columns that
                // GetRowsByFKPayBackProcessFirst, Previous and Next and the matching DeleteRowsBy
                // methods filter on.
                rdrPay.lngFKPayBackProcessFirst = 0;
                rdrPay.lngFKPayBackProcessPrevious = 0;
                rdrPay.lngFKPayBackProcessNext = 0;
                // Creation date also gets the default constant, not the current time. The caller
                // must set it if the real creation time is wanted.
                rdrPay.dtmCreationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPay.blnPrintAssistantRecord = false;
                rdrPay.dblSPPReclaim = 0;
                rdrPay.dblSAPReclaim = 0;
                rdrPay.dblHolidayPayCredits = 0;
                rdrPay.blnReportsIgnore = false;
                rdrPay.dblCFHolsTaken = 0;
                rdrPay.dblHolAllowance = 0;
                rdrPay.blnHolidayHours = false;
                rdrPay.dblCFTotalFreePayTD = 0;
                rdrPay.dblCFTotalTaxablePayTD = 0;
                rdrPay.dblBFTaxGrs = 0;
                rdrPay.lngNIRecalcFromPeriod = 0;
                // Every printed flag (payslip, the P11 variants, P45) starts false, so a fresh row
                // reads as not yet printed.
                rdrPay.blnPayslipPrinted = false;
                rdrPay.blnP11NIPrinted = false;
                rdrPay.blnP11TaxPrinted = false;
                rdrPay.blnP11ComboPrinted = false;
                rdrPay.blnP45Printed = false;
                rdrPay.blnFinalPayment = false;
                rdrPay.strPayslipMessage = "";
                rdrPay.lngChequeNumber = 0;
                rdrPay.dblBFGrossPay = 0;
                rdrPay.dblCFGrossPay = 0;
                rdrPay.dblOSPP = 0;
                rdrPay.dblOSPPReclaim = 0;
                rdrPay.dblBFOSPP = 0;
                rdrPay.blnDirectorsNIApplied = false;
                // The RTI log link starts at 0. GetRowsByFKRTILog and DeleteRowsByFKRTILog filter
                // on this column.
                rdrPay.lngFKRTILog = 0;
                
                // A new row starts with an empty BACS reference string and a zero QEPRP amount.
                rdrPay.strBACSReference = "";
                rdrPay.dblQEPRP = 0;
          

                // The four deduction buckets split deductions by whether they are taxable and
                // whether they attract NIC. All four start at 0, so any total built from them
                // starts at 0.
                rdrPay.dblDedTaxNIC = 0;
                rdrPay.dblDedNoTaxNIC = 0;
                rdrPay.dblDedTaxNoNIC = 0;
                rdrPay.dblDedNoTaxNoNIC = 0;
                rdrPay.dblUKlessForiegnTaxDeduction = 0;
                rdrPay.blnForiegnTaxDeduction = false;
                rdrPay.dblBFUKlessForiegnTaxDeduction = 0;
                rdrPay.dblBFForeignTax = 0;

                // Qualifying earnings, the reason codes and the employer NIC amounts start at 0.
                // Starter and leaver flags start false.
                rdrPay.dblQualifyingEarnings = 0;
                rdrPay.lngLateSubmissionReason = 0;
                rdrPay.lngAEContZeroReason = 0;
                rdrPay.dblErNICSaving = 0;
                rdrPay.dblErNICReinvestment = 0;
                rdrPay.blnStarterInPeriod = false;
                rdrPay.blnLeaverInPeriod = false;
                // Both PRP dates take the default constant, so a new row has no real PRP start or
                // end date.
                rdrPay.dtmPRPStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPay.dtmPRPEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPay.dblSharedPL =0;
                rdrPay.dblBFSharedPL = 0;
                rdrPay.dblSharedPLReclaim = 0;
                // The payslip-emailed date starts at the default constant. Code that tests whether
                // a payslip was emailed has to compare against this constant.
                rdrPay.dtmDatePayslipEmailed = clsDefaultColumnValues.dtm_DEFAULT_VALUE;



                // The columns from here on include the lngWFK... and lngenm... values. They start
                // at 0 like the other numbers. GetRowsByWFKEmployee and
                // GetRowsByWFKPortalRegistration filter on two of them, using long keys.
                rdrPay.lngWPKPay = 0;
                rdrPay.lngenmPortalRowStatus =0;
                rdrPay.dtmUpdateContributionSubmissionsSent = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPay.lngenmPRPDefinition = 0;
                rdrPay.dblPensionablePay = 0;
                rdrPay.lngenmContributionSubmissionMethod  =0;
                rdrPay.lngenmContributionSubmissionStatus =0;
                
                // lngWFKEmployee and lngWFKPortalRegistration are the columns that the long-keyed
                // WFK select and delete methods below filter on.
                rdrPay.lngWFKEmployee = 0;
                rdrPay.lngenmInvoiceStatus =0; 
                rdrPay.lngWFKPortalRegistration = 0;

                // The taxable-benefit amounts start at 0 and blnBroughtForward starts false. The
                // reprocessing reason and charge values also start at 0.
                rdrPay.dblTaxableBenefitTP = 0;
                rdrPay.dblBFTaxableBenefit = 0;
                rdrPay.blnBroughtForward = false;
                rdrPay.lngenmReprocessingReason = 0;
                rdrPay.lngenmReprocessingCharge = 0;
                





            }
            catch (SqlException exc)
            {
                // Setting columns can throw, for example when a row's table does not allow a
                // value. Such an exception is passed on to the caller, so the method never reports
                // failure through its return value.
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            // Reached only when every assignment succeeded, so the value here is always true.
            return blnReturn;
        }

        /// <summary>
        /// Loads the single pay row with primary key vintPK into rdtPay through
        /// clsDALPay.SelectRow. Because the table is passed by ref, the data layer may fill it or
        /// assign a new instance. The boolean result comes straight from the data layer, and
        /// exceptions are passed on to the caller.
        /// </summary>
        public bool GetPayRow(int vintPK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                // Whatever SelectRow returns becomes this method's result unchanged.
                blnReturn = objTable.SelectRow(vintPK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads pay rows with no filter into rdtPay via clsDALPay.SelectRows and returns the data
        /// layer's result. How many rows come back depends on the table contents, not on any
        /// argument.
        /// </summary>
        public bool GetPayRows(ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectRows(ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }               

        /// <summary>
        /// Deletes the pay row with primary key vintPK through clsDALPay.DeleteRow in its own call,
        /// with no caller transaction. No validation runs first.
        /// </summary>
        public bool DeletePayRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                // The result is the data layer's own success flag. What it returns for a key that
                // matches no row is decided in clsDALPay.
                blnReturn =objTable.DeleteRow(vintPK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Calls clsDALPay.DeleteRows with no key or filter argument. The rows it removes are
        /// chosen wholly by the data layer.
        /// </summary>
        public bool DeletePayRows()
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteRows();
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates the row and inserts it only if ValidatePay returns true. On success the data
        /// layer writes the new key into rintPKRowJustInserted. When validation fails the data
        /// layer is not called, the method returns false, and rintPKRowJustInserted keeps whatever
        /// value the caller passed in.
        /// </summary>
        public bool InsertRow(dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();
            clsPayValidate objPayValidate = new clsPayValidate();

            try
            {
                // ValidatePay receives the caller's message list by ref, so any messages it adds
                // reach the caller along with the false result.
                if (objPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    blnReturn = objTable.InsertRow(vdrPay, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false without throwing. Callers must check the
                    // result and read rlsBLLMessage to tell a rejected row from a data-layer
                    // failure.
                    blnReturn = false;                
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-insert flow, but the insert runs on the caller's connection and
        /// transaction. Nothing in this method commits or rolls back, so the caller keeps control
        /// of the transaction whether the result is true, false or an exception.
        /// </summary>
        public bool InsertRow(dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();
            clsPayValidate objPayValidate = new clsPayValidate();

            try
            {
                // Validation runs before any database work, so a rejected row never touches the
                // caller's transaction.
                if (objPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    blnReturn = objTable.InsertRow(vdrPay, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates the row, then updates it through clsDALPay.UpdateRow in its own call. As with
        /// InsertRow, a failed validation returns false with the reasons in rlsBLLMessage and sends
        /// nothing to the data layer.
        /// </summary>
        public bool UpdateRow(dstPay.tblPayRow vdrPay, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();
            clsPayValidate objPayValidate = new clsPayValidate();

            try
            {
                if (objPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    // The update gets no key separately. The data layer takes what it needs from
                    // the row itself.
                    blnReturn = objTable.UpdateRow(vdrPay);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow. The caller's connection and transaction are passed
        /// through by ref, and committing or rolling back is left to the caller.
        /// </summary>
        public bool UpdateRow(dstPay.tblPayRow vdrPay, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();
            clsPayValidate objPayValidate = new clsPayValidate();

            try
            {
                if (objPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    blnReturn = objTable.UpdateRow(vdrPay, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Decides between update and insert from the row's own primary key. For example, lngPKPay
        /// 57 goes to UpdateRow, while 0 or a negative value goes to InsertRow, which sets
        /// rintPKRowJustInserted. On the update path rintPKRowJustInserted is not written, so
        /// callers should not read it after an update. Both paths validate first.
        /// </summary>
        public bool SaveRow(dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Only a strictly positive key counts as an existing row. SetRowDefaults does not
                // touch lngPKPay, so a new row's key must be 0 or lower for this test to choose an
                // insert.
                if (vdrPay.lngPKPay > 0)
                {
                    blnReturn = UpdateRow(vdrPay, ref rlsBLLMessage);
                }
                else
                {
                    blnReturn = InsertRow(vdrPay, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional SaveRow. It makes the same key test as the overload above but sends both
        /// branches through the connection and transaction overloads, so an insert and later
        /// updates can share one transaction the caller controls.
        /// </summary>
        public bool SaveRow(dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            try
            {
                if (vdrPay.lngPKPay > 0)
                {
                    blnReturn = UpdateRow(vdrPay, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = InsertRow(vdrPay, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPay with the pay rows whose employee foreign key equals vintFK. The data layer
        /// does the filtering, and this method returns its result unchanged. The GetRowsBy methods
        /// that follow work the same way, each calling the matching clsDALPay select for one
        /// foreign-key column.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKEmployee(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows by division key through clsDALPay.SelectByFKDivision and returns its result
        /// unchanged.
        /// </summary>
        public bool GetRowsByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKDivision(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows by department key through clsDALPay.SelectByFKDepartment and returns its
        /// result unchanged.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKDepartment(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows by location key through clsDALPay.SelectByFKLocation and returns its result
        /// unchanged.
        /// </summary>
        public bool GetRowsByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKLocation(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows by tax-year key through clsDALPay.SelectByFKLUTaxYear and returns its result
        /// unchanged.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKLUTaxYear(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows by pay-frequency key through clsDALPay.SelectByFKLUPayFrequency and returns
        /// its result unchanged.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKLUPayFrequency(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows by NI-code key through clsDALPay.SelectByFKLUNICode and returns its result
        /// unchanged.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKLUNICode(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows by payment-method key through clsDALPay.SelectByFKLUPaymentMethod and returns
        /// its result unchanged.
        /// </summary>
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKLUPaymentMethod(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows whose lngFKPayBackProcessFirst equals vintFK. The Previous and Next methods
        /// below filter on the other two pay-back-process link columns in the same way.
        /// </summary>
        public bool GetRowsByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Filters on the lngFKPayBackProcessPrevious column through the data layer.
        /// </summary>
        public bool GetRowsByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Filters on the lngFKPayBackProcessNext column through the data layer.
        /// </summary>
        public bool GetRowsByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByFKPayBackProcessNext(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Loads rows linked to one RTI log entry through clsDALPay.SelectByFKRTILog.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try {
                blnReturn = objTable.SelectByFKRTILog(vintFK, ref rdtPay);
                
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Unlike the int-keyed lookups above, this one takes a long key and filters on
        /// lngWFKEmployee through clsDALPay.SelectByWFKEmployee.
        /// </summary>
        public bool GetRowsByWFKEmployee(long vlngWFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByWFKEmployee(vlngWFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Long-keyed lookup on lngWFKPortalRegistration through
        /// clsDALPay.SelectByWFKPortalRegistration.
        /// </summary>
        public bool GetRowsByWFKPortalRegistration(long vlngWFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectByWFKPortalRegistration(vlngWFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }



        /// <summary>
        /// Deletes every pay row the data layer matches for employee key vintFK, in its own call
        /// with no caller transaction and no validation. The DeleteRowsBy methods below follow the
        /// same pattern for the other foreign-key columns.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                // The result is the data layer's success flag, which may not say how many rows
                // were removed.
                blnReturn = objTable.DeleteByFKEmployee(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by division key through clsDALPay.DeleteByFKDivision.
        /// </summary>
        public bool DeleteRowsByFKDivision(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKDivision(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by department key through clsDALPay.DeleteByFKDepartment.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKDepartment(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by location key through clsDALPay.DeleteByFKLocation.
        /// </summary>
        public bool DeleteRowsByFKLocation(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKLocation(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by tax-year key through clsDALPay.DeleteByFKLUTaxYear.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKLUTaxYear(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by pay-frequency key through clsDALPay.DeleteByFKLUPayFrequency.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKLUPayFrequency(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by NI-code key through clsDALPay.DeleteByFKLUNICode.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKLUNICode(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by payment-method key through clsDALPay.DeleteByFKLUPaymentMethod.
        /// </summary>
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKLUPaymentMethod(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by the first pay-back-process link column.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessFirst(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKPayBackProcessFirst(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by the previous pay-back-process link column.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessPrevious(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKPayBackProcessPrevious(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows by the next pay-back-process link column.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessNext(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKPayBackProcessNext(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
  
        /// <summary>
        /// Deletes rows linked to one RTI log entry through clsDALPay.DeleteByFKRTILog.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK )
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByFKRTILog(vintFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Long-keyed delete on lngWFKEmployee, matching GetRowsByWFKEmployee.
        /// </summary>
        public bool DeleteRowsByWFKEmployee(long vlngWFK)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByWFKEmployee(vlngWFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Long-keyed delete on lngWFKPortalRegistration, matching GetRowsByWFKPortalRegistration.
        /// </summary>
        public bool DeleteRowsByWFKPortalRegistration(long vlngWFK)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.DeleteByWFKPortalRegistration(vlngWFK);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads one employee's pay rows that meet the data layer's pay-status condition, through
        /// clsDALPay.SelectPayForPayStatusNoneByFKEmployee. Both the status test and the employee
        /// filter are applied in the data layer, and its result is returned unchanged.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKEmployee(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnReturn = true;
            clsDALPay objTable = new clsDALPay();

            try
            {
                blnReturn = objTable.SelectPayForPayStatusNoneByFKEmployee(vintFK, ref rdtPay);
            }

            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
    }
}
