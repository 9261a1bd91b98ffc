/*
 * Business-layer front for pension fund rows and auto-enrolment reporting views. Almost every
 * public method creates a new clsDALPensionFund, forwards its arguments, and returns the DAL's
 * boolean, rethrowing any exception to the caller. Inserts and updates first run
 * clsPensionFundValidate, which fills the caller's message list; the transactional SaveRow is the
 * exception and writes directly. The GetPayReferencePeriod and GetStartAndEndOfPayPeriod families
 * turn a pay frequency and a period number into start and end dates. They use offsets from a pay
 * date, company week or month calendar rows, or clsPay tax-period helpers, including periods past
 * the tax year's end. The class has no fields, so calls share no state except the database.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic.Constants;
using GalneRen.Payroll.Enums;
using BELDAVO;
using GalneRen.AutoEnrolment.Enums;
using DORVAVO.Datasets.Extended;
using GalneRen.Payroll;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;

namespace BRASAVEL
{
    /// <summary>
    /// Each method builds its own DAL, validator and lookup objects, so an instance carries nothing
    /// between calls and can be reused or thrown away freely. The two static helpers at the end
    /// create an instance internally.
    /// </summary>
    public class clsPensionFund
    {
        /// <summary>
        /// Resets a pension fund row to neutral values: zero for keys and enum columns, empty
        /// strings, false flags, zero percentages and amounts, and DORVAVO's dtm_DEFAULT_VALUE for
        /// the locked, creation, modification and scheme-submission dates. lngPKPensionFund is not
        /// assigned here. SaveRow later chooses insert or update from that key, so its value on a
        /// fresh row decides which write happens. Returns true unless a setter throws.
        /// </summary>
        public bool SetRowDefaults(ref dstPensionFund.tblPensionFundRow rdrPensionFund)
        {
            // Nothing in the try block sets this to false, so the method returns true or ends in
            // an exception.
            bool blnReturn = true;
            try
            {
                // Every foreign key starts at 0, including company, general ledger, beneficiary,
                // AE group and payment source; real keys are assigned by whoever fills the row
                // afterwards.
                rdrPensionFund.lngFKCompany = 0;
                rdrPensionFund.lngFKGeneralLedger = 0;
                rdrPensionFund.strPensionFundName = "";
                rdrPensionFund.strSchemeRef = "";
                rdrPensionFund.strSCONCOMP = "";
                rdrPensionFund.strSCONCOMPSuffix = "";
                rdrPensionFund.lngSCONCOMPSchemeType = 0;
                rdrPensionFund.strSCONCOSR = "";
                rdrPensionFund.strSCONCOSRSuffix = "";
                rdrPensionFund.lngSCONCOSRSchemeType = 0;
                rdrPensionFund.blnIRAPP = false;
                rdrPensionFund.lngECONSCONSelection = 0;
                rdrPensionFund.blnGrossLessBasicRateTax = false;
                rdrPensionFund.blnHoliday = false;
                // Date columns get the shared default date constant rather than DateTime.MinValue
                // or null, so code comparing against that constant treats these dates as not set.
                rdrPensionFund.dtmLockedDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.strLockedBy = "";
                rdrPensionFund.dtmCreationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.dtmModificationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.blnEeGrossLessBasicRateTax = false;
                rdrPensionFund.blnErGrossLessBasicRateTax = false;
                rdrPensionFund.blnEeCalcBetweenLELandUAP = false;
                rdrPensionFund.blnErCalcBetweenLELandUAP = false;
                rdrPensionFund.blnEeCalcBetweenLELandUEL = false;
                rdrPensionFund.blnErCalcBetweenLELandUEL = false;
                rdrPensionFund.blnErPaysEeNIRebate = false;
                // Percentages are doubles written with nine decimal places; the literal precision
                // has no effect on the stored value, which is simply zero.
                rdrPensionFund.dblEePercentage = 0.000000000;
                rdrPensionFund.dblErPercentage = 0.000000000;
                rdrPensionFund.blnEeAboveUEL = false;
                rdrPensionFund.blnErAboveUEL = false;
                rdrPensionFund.blnQualifyingScheme = false;
                rdrPensionFund.dblMaximumContribution = 0.00;
                rdrPensionFund.blnNetPayArrangement = false;
                rdrPensionFund.blnMaxContribution = false;
                rdrPensionFund.blnEmployeeCalcBetweenAELowerAndUpper = false;
                rdrPensionFund.blnErCalcBetweenAELowerAndUpper = false;
                rdrPensionFund.dblMinEEContribution = 0.00;
                rdrPensionFund.dblMinTotalContribution = 0.000;
                rdrPensionFund.lngFKBeneficiary = 0;
                rdrPensionFund.blnDefaultAEPension = false;
                rdrPensionFund.lngAEPensionType = 0;
                rdrPensionFund.blnSelfCertified = false;
                rdrPensionFund.blnSalaryExchange = false;
                rdrPensionFund.dblErNICReinvestment = 0.00;
                rdrPensionFund.strNOWPayCode = "";
                rdrPensionFund.strNOWERCode = "";
                rdrPensionFund.strNOWSchemeCode = "";
                rdrPensionFund.blnPapdisFormat = false;
                rdrPensionFund.lngFKAEGroup = 0;
                rdrPensionFund.lngFKPaymentSource = 0;
                rdrPensionFund.blnUseQEDefinitionForPensionablePay = false;
                rdrPensionFund.lngWPKPensionFund = 0;
                rdrPensionFund.lngenmPortalRowStatus = 0;
                rdrPensionFund.dtmSchemeSetupSubmissionSent = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.lngAcknowledgementId = 0;
                rdrPensionFund.blnPensionSyncScopeSubmitted = false;
                rdrPensionFund.blnUsePensionProviderAPI = false;
                rdrPensionFund.lngFKSchemeSetupSubmissionID = 0;
                rdrPensionFund.lngenmPensionSchemeStatus = 0;
                rdrPensionFund.strPensionSchemeRegistryNumber = "";
                rdrPensionFund.lngenmEmployeeReferenceTypeForComms = 0;
                rdrPensionFund.lngWFKCompany = 0;
            }
            catch (SqlException ex)
            {
                // Both handlers rethrow, so a failure reaches the caller as an exception, never as
                // a false return. The same catch-and-rethrow shape recurs throughout the class.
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
        /// Loads the row with primary key vintPK into the caller's table through SelectRow and
        /// returns the DAL's flag. GetPensionCalculationOperation and PopulatePAYEXFromPensionFund
        /// read row [0] straight after a true return, so they depend on true meaning a row was
        /// loaded.
        /// </summary>
        public bool GetPensionFundRow(int vintPK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectRow(vintPK, ref rdtPensionFund);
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
        /// Fills the caller's table with every pension fund row that SelectRows returns. This layer
        /// adds no filtering, paging or ordering; the result is the DAL's flag.
        /// </summary>
        public bool GetPensionFundRows(ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectRows(ref rdtPensionFund);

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
        /// Deletes one fund by primary key through DeleteRow. This layer makes no dependency or
        /// existence check, so the outcome and the returned flag come entirely from the DAL and the
        /// database.
        /// </summary>
        public bool DeletePensionFundRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no argument, so the delete covers whatever that DAL method
        /// targets. There is no confirmation or guard here, and the flag is passed back unchanged.
        /// </summary>
        public bool DeletePensionFundRows()
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteRows();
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
        /// Validates the row first and inserts only when clsPensionFundValidate passes. On failure
        /// the method returns false, writes nothing, and leaves the reasons in rlsBLLMessage.
        /// rintPKRowJustInserted is set only by the DAL insert, so after a failed validation it
        /// still holds whatever the caller passed in.
        /// </summary>
        public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            clsPensionFundValidate objValidate = new clsPensionFundValidate();
            try
            {
                // Validation runs before the DAL is touched, so a rejected row never reaches the
                // database.
                if (objValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.InsertRow(vdrPensionFund, ref rintPKRowJustInserted);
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
        /// Same validate-then-insert flow, but the caller's connection and transaction go by ref to
        /// the DAL's transactional InsertRow. The insert can therefore join work already open on
        /// that connection. A row that fails validation sends nothing over the transaction and
        /// returns false.
        /// </summary>
        public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            clsPensionFundValidate objValidate = new clsPensionFundValidate();
            try
            {
                if (objValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.InsertRow(vdrPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates, then hands the row unchanged to the DAL's UpdateRow. This method does not
        /// look at lngPKPensionFund, so it updates whatever row the DAL matches. A validation
        /// failure returns false, adds messages to rlsBLLMessage, and makes no update.
        /// </summary>
        public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            clsPensionFundValidate objValidate = new clsPensionFundValidate();
            try
            {
                if (objValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.UpdateRow(vdrPensionFund);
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
        /// Transactional form of UpdateRow: same validation gate, then the update runs on the
        /// caller's SqlConnection and SqlTransaction. A rejected row returns false without issuing
        /// any command on that transaction.
        /// </summary>
        public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            clsPensionFundValidate objValidate = new clsPensionFundValidate();
            try
            {
                if (objValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage))
                {
                    blnReturn = objDAL.UpdateRow(vdrPensionFund, ref rcnn, ref rtrn);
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
        /// Validates, then picks the write from the primary key. A key above zero updates; 0 or a
        /// negative value inserts. Example: a row fresh from SetRowDefaults with key 0 is inserted,
        /// and rintPKRowJustInserted receives the new key. A loaded row with key 42 is updated, and
        /// rintPKRowJustInserted is left as passed.
        /// </summary>
        public bool SaveRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            clsPensionFundValidate objValidate = new clsPensionFundValidate();
            try
            {
                // The validation outcome is kept in blnReturn, so a failed validation comes back
                // as false without either DAL call being made.
                blnReturn = objValidate.ValidatePensionFund(vdrPensionFund, ref rlsBLLMessage);
                if (blnReturn)
                {
                    if (vdrPensionFund.lngPKPensionFund > 0)
                    {
                        blnReturn = objDAL.UpdateRow(vdrPensionFund);
                    }
                    else
                    {
                        blnReturn = objDAL.InsertRow(vdrPensionFund, ref rintPKRowJustInserted);
                    }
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
        /// Transactional save with the same key rule as the other SaveRow (above zero updates,
        /// otherwise inserts). It does not call clsPensionFundValidate, so rlsBLLMessage is never
        /// touched and the row reaches the DAL unvalidated. The connection and transaction are
        /// forwarded to whichever DAL overload is chosen.
        /// </summary>
        public bool SaveRow(dstPensionFund.tblPensionFundRow vdrPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                if (vdrPensionFund.lngPKPensionFund > 0)
                {
                    blnReturn = objDAL.UpdateRow(vdrPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDAL.InsertRow(vdrPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Fills the caller's table with the funds whose company foreign key equals vintFK, through
        /// SelectByFKCompany. The flag is the DAL's own result.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectByFKCompany(vintFK, ref rdtPensionFund);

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
        /// Selects funds linked to one general ledger key through SelectByFKGeneralLedger. The
        /// caller's table is passed by ref and filled by the DAL.
        /// </summary>
        public bool GetRowsByFKGeneralLedger(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectByFKGeneralLedger(vintFK, ref rdtPensionFund);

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
        /// Selects funds that reference the given beneficiary key. The beneficiary link is
        /// lngFKBeneficiary on the fund row.
        /// </summary>
        public bool GetRowsByFKBeneficiary(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectByFKBeneficiary(vintFK, ref rdtPensionFund);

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
        /// Selects funds belonging to one auto-enrolment group, matched on lngFKAEGroup through
        /// SelectByFKAEGroup, and returns the DAL flag.
        /// </summary>
        public bool GetRowsByFKAEGroup(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectByFKAEGroup(vintFK, ref rdtPensionFund);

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
        /// Selects funds tied to one payment source key (lngFKPaymentSource) through
        /// SelectByFKPaymentSource, filling the caller's table.
        /// </summary>
        public bool GetRowsByFKPaymentSource(int vintFK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectByFKPaymentSource(vintFK, ref rdtPensionFund);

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
        /// Removes every fund row for one company through DeleteByFKCompany. No per-row validation
        /// or messages are produced; the DAL flag is returned.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteByFKCompany(vintFK);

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
        /// Deletes all funds pointing at one general ledger key. As with the other FK deletes,
        /// there is no check here before the DAL runs.
        /// </summary>
        public bool DeleteRowsByFKGeneralLedger(int vintFK)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteByFKGeneralLedger(vintFK);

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
        /// Deletes all funds that reference the given beneficiary key through
        /// DeleteByFKBeneficiary.
        /// </summary>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteByFKBeneficiary(vintFK);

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
        /// Deletes all funds in one auto-enrolment group, matched on the group foreign key, and
        /// passes back the DAL's result.
        /// </summary>
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteByFKAEGroup(vintFK);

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
        /// Selects rows by lngWPKPensionFund rather than by the primary key; the int vlngWPK is
        /// forwarded unchanged to SelectByWPKPensionFund.
        /// </summary>
        public bool GetRowsByWPKPensionFund(int vlngWPK, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectByWPKPensionFund(vlngWPK, ref rdtPensionFund);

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
        /// Deletes all funds for one payment source key through DeleteByFKPaymentSource.
        /// </summary>
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteByFKPaymentSource(vintFK);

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
        /// Fills the company auto-enrolment status view table for KPI counts through
        /// SelectRowsForFilterAndCount. It takes no filter object, unlike
        /// GetCompanyAutoEnrolmentStatusRows, which fills the same table type through a
        /// clsDALPensionFundFilters argument.
        /// </summary>
        public bool GetCompanyAutoEnrolmentRowsForKPIs(ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentForKPIs)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectRowsForFilterAndCount(ref rdtCompanyAutoEnrolmentForKPIs);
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
        /// Fills the AE post-staging summary view table for KPI counts without filters.
        /// GetAEPensionSummaryBySection fills the same table type with filters applied.
        /// </summary>
        public bool GetAEPostStagingRowsForKPIs(ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingForKPIs)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAEPostStagingRowsForFilterAndCount(ref rdtAEPostStagingForKPIs);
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
        /// Fills the company auto-enrolment status view, narrowed by objPensionFundFilters. The
        /// filter object is passed through as is; this layer neither reads nor checks it.
        /// </summary>
        public bool GetCompanyAutoEnrolmentStatusRows(ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentStatus, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectCompanyAutoEnrolmentStatusRows(ref rdtCompanyAutoEnrolmentStatus, objPensionFundFilters);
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
        /// Fills the company auto-enrolment checklist view table using the caller's filter object
        /// and returns the DAL flag.
        /// </summary>
        public bool GetCompanyAutoEnrolmentChecklistRows(ref dstxCompanyAutoEnrolmentChecklist.vwCompanyAutoEnrolmentChecklistDataTable rdtCompanyAutoEnrolmentChecklist, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectCompanyAutoEnrolmentChecklistRows(ref rdtCompanyAutoEnrolmentChecklist, objPensionFundFilters);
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
        /// Fills the auto-enrolment settings summary view for the companies the filters select,
        /// through SelectCompanyAutoEnrolmentSettingsSummaryRows.
        /// </summary>
        public bool GetCompanyAutoEnrolmentSettingsSummaryRows(ref dstxCompanyAutoEnrolmentSettingsSummary.vwCompanyAutoEnrolmentSettingsSummaryDataTable rdtCompanyAutoEnrolmentSettingsSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectCompanyAutoEnrolmentSettingsSummaryRows(ref rdtCompanyAutoEnrolmentSettingsSummary, objPensionFundFilters);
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
        /// Fills the company default-pension summary view through
        /// SelectCompanyDefaultPensionSummaryRows, with the caller's filters forwarded.
        /// </summary>
        public bool GetCompanyDefaultPensionRows(ref dstxCompanyDefaultPensionSummary.vwCompanyDefaultPensionSummaryDataTable rdtCompanyDefaultPensionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectCompanyDefaultPensionSummaryRows(ref rdtCompanyDefaultPensionSummary, objPensionFundFilters);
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
        /// Fills the employee auto-enrolment activity view under the given filters.
        /// GetCompanyAutoEnrolmentActivityByPayPeriod fills the same table type through a different
        /// DAL query.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentActivityRows(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectEmployeeAutoEnrolmentActivityRows(ref rdtEmployeeAutoEnrolmentActivity, objPensionFundFilters);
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
        /// Fills the employee auto-enrolment summary view through
        /// SelectEmployeeAutoEnrolmentSummary. The by-company variant below fills the same table
        /// type, so a caller can swap between them without changing its table.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentSummaryRows(ref dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectEmployeeAutoEnrolmentSummary(ref rdtEmployeeAutoEnrolmentSummary, objPensionFundFilters);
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
        /// Company-grouped variant of the employee auto-enrolment summary; it reuses the
        /// vwEmployeeAutoEnrolmentSummary table type with
        /// SelectEmployeeAutoEnrolmentSummaryByCompany.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentSummaryByCompanyRows(ref dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectEmployeeAutoEnrolmentSummaryByCompany(ref rdtEmployeeAutoEnrolmentSummary, objPensionFundFilters);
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
        /// Fills the employee contribution summary view under the caller's filters and returns the
        /// DAL flag.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentContributionSummaryRows(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectEmployeeAutoEnrolmentContributionSummary(ref rdtEmployeeAutoEnrolmentContributionSummary, objPensionFundFilters);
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
        /// Fills the employee contribution summary table type with company contributions broken
        /// down by pay period, through SelectCompanyAutoEnrolmentContributionsByPayPeriod.
        /// </summary>
        public bool GetCompanyAutoEnrolmentContributionsByPayPeriod(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectCompanyAutoEnrolmentContributionsByPayPeriod(ref rdtEmployeeAutoEnrolmentContributionSummary, objPensionFundFilters);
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
        /// Fills the employee activity table type with company activity by pay period, through
        /// SelectCompanyAutoEnrolmentActivityByPayPeriod.
        /// </summary>
        public bool GetCompanyAutoEnrolmentActivityByPayPeriod(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectCompanyAutoEnrolmentActivityByPayPeriod(ref rdtEmployeeAutoEnrolmentActivity, objPensionFundFilters);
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
        /// Selects funds by lngAcknowledgementId, the column SetRowDefaults sets to 0 on a fresh
        /// row.
        /// </summary>
        public bool GetRowsByAcknowledgementID(int vintAcknowledgementID, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectByAcknowledgementID(vintAcknowledgementID, ref rdtPensionFund);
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
        /// Selects funds whose scheme reference matches vstrSchemeRef. The string goes to the DAL
        /// untrimmed and unchecked.
        /// </summary>
        public bool GetRowsBySchemeRef(string vstrSchemeRef, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectBySchemeRef(vstrSchemeRef, ref rdtPensionFund);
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
        /// Selects funds by scheme reference and payment source. Both are strings here, even though
        /// the fund row holds the payment source as a foreign key.
        /// </summary>
        public bool GetRowsBySchemeRefAndPaymentSource(string vstrSchemeRef, string vstrPaymentSource, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectBySchemeRefAndPaymentSource(vstrSchemeRef, vstrPaymentSource, ref rdtPensionFund);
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
        /// Deletes a company's funds by company key and an integer forwarded as the DAL's
        /// payment-status argument of DeleteByCompanyAndPaymentStatus.
        /// </summary>
        public bool DeleteRowsByCompanyAndPaymentSource(int vlngPKCompany, int vintenmPaymentStatus)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.DeleteByCompanyAndPaymentStatus(vlngPKCompany, vintenmPaymentStatus);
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
        /// Selects a company's funds whose beneficiary type description matches the given text.
        /// IsPensionProviderInThisCompany relies on this method and returns its flag directly.
        /// </summary>
        public bool GetPensionFundByBeneficiaryTypeDescriptionAndCompany(string vstrBeneficiaryTypeDescription, int lngPKCompany, ref DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionFundByBeneficiaryTypeDescriptionAndCompany(vstrBeneficiaryTypeDescription, lngPKCompany, ref rdtPensionFund);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Selects a company's funds by a NEST group reference string through
        /// SelectPensionFundByNESTGroupReference.
        /// </summary>
        public bool GetPensionFundByNESTGroupReference(string vstrNestGroupReference, int vintFKCompany, ref DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionFundByNESTGroupReference(vstrNestGroupReference, vintFKCompany, ref rdtPensionFund);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Selects funds by group name and company key; the string and int are forwarded in that
        /// order to SelectPensionFundByGroupAndCompany.
        /// </summary>
        public bool GetPensionFundByGroupAndCompany(string vstrNestGroup, int vlngFKCompany, ref DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionFundByGroupAndCompany(vstrNestGroup, vlngFKCompany, ref rdtPensionFund);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the PAPDIS view table with contributions not yet submitted through the provider
        /// API, using the criteria carried in vobjPapdisFilters.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisAllContributionsNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Period-range form of the not-submitted contribution query; the range is read from the
        /// same clsPapdisFilters object, not from separate arguments.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPIByPeriodRange(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisAllContributionsNotSubmittedThroughAPIByPeriodRange(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Ungrouped form of the not-submitted contribution query; it fills the same vwPapdis table
        /// type as the grouped one.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPINoGrouping(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisAllContributionsNotSubmittedThroughAPINoGrouping(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Ungrouped, period-range form of the not-submitted contribution query, with all criteria
        /// taken from vobjPapdisFilters.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisAllContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the PAPDIS table for the pre-staging assessment through
        /// SelectPapdisPreStagingAssessment.
        /// </summary>
        public bool GetPapdisPreStagingAssessment(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisPreStagingAssessment(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the PAPDIS table with full membership data for the filters given.
        /// </summary>
        public bool GetPapdisFullMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisFullMembership(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Full membership narrowed by scheme reference. The reference travels inside
        /// vobjPapdisFilters, since the method has no separate argument for it.
        /// </summary>
        public bool GetPapdisFullMembershipBySchemeReference(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisFullMembershipBySchemeReference(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the PAPDIS table with membership for one pay period as set in the filters.
        /// </summary>
        public bool GetPapdisPayPeriodMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisPayPeriodMembership(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Pay-period membership restricted to rows not yet submitted through the provider API.
        /// </summary>
        public bool GetPapdisPayPeriodMembershipNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisPayPeriodMembershipNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the PAPDIS table with contributions for one pay period.
        /// </summary>
        public bool GetPapdisPayPeriodContributions(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisPayPeriodContributions(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Pay-period contributions not yet sent through the provider API. It pairs with
        /// UpdatePensionSyncPayPeriodContributionSuccess, which takes the same filter type.
        /// </summary>
        public bool GetPapdisPayPeriodContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPapdisPayPeriodContributionsNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Marks pay-period contributions as successfully synced for the scope in
        /// vobjPapdisFilters. This is a write, despite the filter-only signature, and it does no
        /// validation.
        /// </summary>
        public bool UpdatePensionSyncPayPeriodContributionSuccess(clsPapdisFilters vobjPapdisFilters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.UpdatePensionSyncPayPeriodContributionsSuccess(vobjPapdisFilters);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the pension sync scope table with the companies the DAL reports as needing sync.
        /// </summary>
        public bool GetCompanyPensionSyncScope(ref dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectCompanyPensionSyncScopeWhereRequired(ref rdtCompanyPensionSyncScope);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Same table type as GetCompanyPensionSyncScope, but filled from
        /// SelectAllPensionSyncScopes rather than the where-required query.
        /// </summary>
        public bool GetAllPensionSyncScopes(ref dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAllPensionSyncScopes(ref rdtCompanyPensionSyncScope);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the NEST enrol-workers view for one employee, pay frequency key and
        /// reference-period range. The dates are forwarded as given and are not checked for order.
        /// </summary>
        public bool GetNESTEnrolWorkerByEmployee(int vlngFKEmployee, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNESTEnrolWorkerByEmployee(vlngFKEmployee, vlngFKLUPayFrequency, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTEnrolWorkers);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Company-wide form of the NEST enrol-workers query, with the same frequency and
        /// date-range arguments.
        /// </summary>
        public bool GetNESTEnrolWorkersByCompany(int vlngFKCompany, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNESTEnrolWorkersByCompany(vlngFKCompany, vlngFKLUPayFrequency, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTEnrolWorkers);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the NEST contributions table for a company, pay frequency, payment source and tax
        /// week or month number (vlngTaxWM).
        /// </summary>
        public bool GetNESTContributions(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, int vlngTaxWM, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNESTContributions(vlngFKCompany, vlngFKLUPayFrequency, vlngFKPaymentSource, vlngTaxWM, ref rdtNESTContributions);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the same NEST contributions table for members who ceased, selected by a date range
        /// instead of a tax week or month number.
        /// </summary>
        public bool GetNESTContributionsCeased(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNESTContributionsCeased(vlngFKCompany, vlngFKLUPayFrequency, vlngFKPaymentSource, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTContributions);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the AE post-staging summary table using section-level filters through
        /// SelectAEPostStagingSummaryBySection.
        /// </summary>
        public bool GetAEPensionSummaryBySection(clsDALPensionFundFilters vobjFilters, ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingSummaryDataTable)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAEPostStagingSummaryBySection(vobjFilters, ref rdtAEPostStagingSummaryDataTable);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Works out the pay reference period for one tax period. It first resolves the frequency
        /// description, then derives the dates in one of three ways. When lngenmPRPDefinition is 3,
        /// clsPay.GetStartAndEndOfTaxPeriod supplies them. For the PayPeriod type, they are offsets
        /// back from vdtmPayDate. Otherwise they come from the company's week, two-week, four-week
        /// or month calendar row. Returns false with the ref dates untouched when the description
        /// matches none of the seven handled frequencies or a calendar lookup fails.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate, ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, PayPeriodPRPType venmPayPeriodPRPType, int vlngFKCompany)
        {
            // Starts false, so only branches that assign dates set it true; an unmatched
            // description falls to default and is returned as false.
            bool blnReturn = false;
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory objPayHistory = new clsPayHistory();
            DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryDataTable dtPayHistory = new DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryDataTable();
            string strLUPayFrequencyDescription = "";
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            // Holds the day count of the pay date's month for the last-day-of-month cases below.
            int period;

            clsPay objPay = new clsPay();
            try
            {
                // The employee's pay history is consulted only when the lookup reports failure and
                // the description is still blank; a successful lookup skips the fallback entirely.
                if (!objLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequencyDescription, vlngFKLUPayFrequency))
                {
                    if (strLUPayFrequencyDescription == "")
                    {
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dtPayHistory))
                        {
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                // Row [0] of the employee's pay history is taken as it comes, so
                                // which history row supplies the frequency depends on the order
                                // GetRowsByFKEmployee returns.
                                DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow rdrPayHistory = (DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];
                                vlngFKLUPayFrequency = rdrPayHistory.lngFKPayFrequency;
                                // Only the description this call writes is used. If it stays
                                // blank, the switch below reaches default and the method returns
                                // false.
                                if (objLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequencyDescription, vlngFKLUPayFrequency))
                                {
                                }
                            }
                        }
                    }
                }

                // Matching is an exact, case-sensitive string comparison against the lookup
                // descriptions; any other spelling lands in default.
                switch (strLUPayFrequencyDescription)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        // With definition 3, the tax period alone fixes the dates. This break
                        // leaves the outer switch at once, skipping the PayPeriod end-date
                        // assignment further down.
                        if (lngenmPRPDefinition == 3)
                        {
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strLUPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnReturn = true;
                            break;
                        }
                        switch (strLUPayFrequencyDescription)
                        {
                            case "Weekly":
                                // PayPeriod gives a seven-day window ending on the pay date. For
                                // example, a pay date on the 14th gives a start on the 8th. The
                                // end is assigned after the inner switch.
                                if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                                {
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-6);
                                    blnReturn = true;
                                }
                                else
                                {
                                    // Otherwise the company week numbered by the tax period
                                    // supplies both dates; a false lookup leaves both as passed
                                    // and returns false.
                                    blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngFKCompany, vlngTaxPeriod);
                                    if (blnReturn)
                                    {
                                        rdtmPayReferencePeriodStart = dtCompanyWeek[0].dtmWeekStartDate;
                                        rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmWeekEndDate;
                                    }
                                }
                                break;


                            case "2-weekly":
                                {
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                                    {
                                        // A fourteen-day window: the start is 13 days before the
                                        // pay date, so a pay date on the 28th starts on the 15th.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-13);
                                        blnReturn = true;
                                    }
                                    else
                                    {

                                        // The two-week calendar is looked up by an even week
                                        // number, so an odd tax period is rounded up: period 7
                                        // becomes 8, and period 8 stays 8.
                                        while (vlngTaxPeriod % 2 != 0)
                                        {
                                            vlngTaxPeriod++;
                                        }
                                        blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngFKCompany, vlngTaxPeriod);
                                        if (blnReturn)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                                }
                            case "4-weekly":
                                {
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                                    {
                                        // A twenty-eight-day window: 27 days back, so a pay date
                                        // on the 28th starts on the 1st of the same month.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-27);
                                        blnReturn = true;
                                    }
                                    else
                                    {
                                        // Rounds up to the next multiple of 4 for the four-week
                                        // calendar: periods 5 to 8 all become 8, and 4 stays 4.
                                        while (vlngTaxPeriod % 4 != 0)
                                        {
                                            vlngTaxPeriod++;
                                        }
                                        blnReturn = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vlngFKCompany, vlngTaxPeriod);
                                        if (blnReturn)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyFourWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;
                                }


                        }
                        // All three week-based PayPeriod cases end on the pay date, assigned once
                        // here. The calendar-based cases have already set both dates and are not
                        // touched.
                        if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                        {
                            rdtmPayReferencePeriodEnd = vdtmPayDate;
                        }

                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        if (lngenmPRPDefinition == 3)
                        {
                            // Quarterly, half-yearly and annual take the same clsPay tax-period
                            // call as monthly, with the description passed along to pick the
                            // frequency.
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strLUPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnReturn = true;
                        }
                        else
                        {
                            if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                            {
                                switch (strLUPayFrequencyDescription)
                                {

                                    case "Monthly":
                                        // A pay date on the last day of its month makes the period
                                        // that whole calendar month. Day 30 of a 30-day month
                                        // steps back 29 days to the 1st.
                                        if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                        {
                                            period = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-period + 1);
                                        }
                                        else
                                        {
                                            // Any other day gives a one-month window ending on the
                                            // pay date: the 15th goes back to the 15th of the
                                            // prior month, then forward one day to the 16th.
                                            // AddMonths clamps to month end, so the 29th after a
                                            // 28-day month lands on the 28th, then the 1st.
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnReturn = true;
                                        break;

                                    case "Quarterly":
                                        // A last-day pay date gives three whole months: step to
                                        // the 1st of the pay month, then back two months. Day 30
                                        // of a 30-day month therefore starts on the 1st two months
                                        // earlier.
                                        if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                        {
                                            period = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-period + 1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                        }
                                        else
                                        {
                                            // Otherwise three months back plus one day: a pay date
                                            // on the 15th starts on the 16th three months before.
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnReturn = true;
                                        break;
                                    case "Half-Yearly":
                                        // Same rule over six months: for a last-day pay date, the
                                        // 1st of the pay month minus five months; otherwise six
                                        // months back plus one day.
                                        if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                        {
                                            period = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-period + 1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                        }
                                        else
                                        {
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnReturn = true;
                                        break;

                                    case "Annual":
                                        // Annual has no last-day case: twelve months back plus a
                                        // day, so the 5th gives the 6th a year earlier. A leap-day
                                        // pay date clamps to the 28th and then gives the 1st of
                                        // the next month.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        blnReturn = true;
                                        break;
                                }
                                // For every month-based PayPeriod frequency the period ends on the
                                // pay date itself.
                                rdtmPayReferencePeriodEnd = vdtmPayDate;
                            }
                            else
                            {
                                // For any other period type, the company month numbered by the tax
                                // period supplies the dates for all four frequencies, not only
                                // monthly; a failed lookup returns false.
                                blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod);
                                if (blnReturn)
                                {
                                    rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                }
                            }
                        }

                        break;
                    default:
                        break;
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
        /// Multi-tax-year overload with the same three ways of deriving the period. Tax periods
        /// past the year's end (above 52 for week-based frequencies, above 12 for month-based) are
        /// mapped into the next tax year before any dates are found. vdtmPayDate is read only for
        /// month-based PayPeriod requests inside the year.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate, ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, PayPeriodPRPType venmPayPeriodPRPType, int vlngFKCompany, bool blnMultitaxYear)
        {
            // Starts true, unlike the other two overloads. An unmatched frequency description
            // returns true with both dates untouched, and only the company-month lookup can make
            // the result false.
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory objPayHistory = new clsPayHistory();
            DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryDataTable dtPayHistory = new DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryDataTable();
            string strLUPayFrequencyDescription = "";
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            int period;

            clsPay objPay = new clsPay();
            // Ref arguments must be definitely assigned in C#, so these start at the tax year
            // start. Branches that clsPay never fills keep that value.
            DateTime dtmStartDate = clsConstTaxYear.clsDates.dtmTaxYearStart;
            DateTime dtmEndDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
            // Monthly is only a starting value. GetEnumFromPK replaces it once a description is
            // found, and it is passed to GetTaxWMForNextYearFromPayslipDate in the next-year
            // branches.
            PayFrequency enmPayFrequency = PayFrequency.PayFrequencyMonthly;
            int intCompanyWM = 0;
            bool blnNextTaxYear = false;
            DateTime rdtmPayslipDateStart = clsConstTaxYear.clsDates.dtmTaxYearStart;
            DateTime dtmPayslipDate = clsConstTaxYear.clsDates.dtmTaxYearStart;

            try
            {
                // The enum is read only when the description lookup succeeds, so both values
                // always come from the same frequency key.
                if (objLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequencyDescription, vlngFKLUPayFrequency))
                {
                    objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);
                }
                // This fallback is keyed on the description being blank, whatever the first lookup
                // returned. The other two overloads also require that lookup to report failure.
                if (strLUPayFrequencyDescription == "")
                {
                    if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dtPayHistory))
                    {
                        if (dtPayHistory.Rows.Count > 0)
                        {
                            DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow rdrPayHistory = (DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];
                            vlngFKLUPayFrequency = rdrPayHistory.lngFKPayFrequency;
                            if (objLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequencyDescription, vlngFKLUPayFrequency))
                            {
                                objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);
                            }
                        }
                    }
                }

                switch (strLUPayFrequencyDescription)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        if (lngenmPRPDefinition == 3)
                        {
                            // Week numbers above 52 belong to the next tax year. The period is
                            // rebased to that year, and a payslip date is rebuilt from the next
                            // tax year's start.
                            if (vlngTaxPeriod > 52)
                            {
                                blnNextTaxYear = true;
                                // Example, weekly period 55: 55 - 52 = 3. The payslip start
                                // becomes next year's tax year start plus 6 days, the period drops
                                // to 2, and 2 × 7 = 14 more days are added below, 20 days past
                                // that start in all.
                                vlngTaxPeriod = vlngTaxPeriod - 52;
                                rdtmPayslipDateStart = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1);
                                rdtmPayslipDateStart = rdtmPayslipDateStart.AddDays(6);
                                vlngTaxPeriod = vlngTaxPeriod - 1;
                                // All three week-based frequencies step seven days per period
                                // number here, so a 2-weekly or 4-weekly period is counted in
                                // single weeks.
                                if (strLUPayFrequencyDescription == "Weekly")
                                {
                                    rdtmPayslipDateStart = rdtmPayslipDateStart.AddDays(vlngTaxPeriod * 7);
                                }
                                else if (strLUPayFrequencyDescription == "2-weekly")
                                {
                                    rdtmPayslipDateStart = rdtmPayslipDateStart.AddDays(vlngTaxPeriod * 7);
                                }
                                else if (strLUPayFrequencyDescription == "4-weekly")
                                {
                                    rdtmPayslipDateStart = rdtmPayslipDateStart.AddDays(vlngTaxPeriod * 7);
                                }
                                // The rebuilt payslip date is turned into a period number within
                                // the next tax year. Adding 52 and subtracting 1 (net +51) follows
                                // before the clsPay call with blnNextTaxYear set: a result of 3 is
                                // passed as 54.
                                objPay.GetTaxWMForNextYearFromPayslipDate(rdtmPayslipDateStart, GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), enmPayFrequency, ref intCompanyWM);
                                intCompanyWM = intCompanyWM + 52;
                                intCompanyWM = intCompanyWM - 1;
                                objPay.GetStartAndEndOfTaxPeriod(intCompanyWM, strLUPayFrequencyDescription, blnNextTaxYear, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            }
                            else
                            {
                                // Periods 1 to 52 go straight to the single-year clsPay call,
                                // exactly as in the first overload.
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strLUPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            }
                            // Set true on both definition-3 paths, whatever the clsPay calls do.
                            blnReturn = true;
                        }
                        else
                        {
                            // For other definitions, period numbers above 52 flag the next tax
                            // year. clsPay.GetStartAndEndOfPayPeriodMultiTaxYear then returns both
                            // the calendar period and the payslip start and date for the company.
                            if (vlngTaxPeriod > 52)
                            {
                                blnNextTaxYear = true;
                            }
                            objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnNextTaxYear, vlngFKCompany, vlngTaxPeriod, strLUPayFrequencyDescription, ref dtmStartDate, ref dtmEndDate, ref rdtmPayslipDateStart, ref dtmPayslipDate);
                            // PayPeriod takes the payslip window (payslip start to payslip date);
                            // any other type takes the calendar period's start and end.
                            if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                            {
                                rdtmPayReferencePeriodStart = rdtmPayslipDateStart;
                                rdtmPayReferencePeriodEnd = dtmPayslipDate;
                            }
                            else
                            {
                                rdtmPayReferencePeriodStart = dtmStartDate;
                                rdtmPayReferencePeriodEnd = dtmEndDate;
                            }
                        }
                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        if (lngenmPRPDefinition == 3)
                        {
                            // Month-based periods above 12 move into the next tax year. Period 14
                            // gives 14 - 12 = 2, and the payslip start becomes next tax year start
                            // + 1 month. The period becomes 1, adding one more month, two months
                            // in all. The month number from GetTaxWMForNextYearFromPayslipDate
                            // then gets a net +11.
                            if (vlngTaxPeriod > 12)
                            {
                                blnNextTaxYear = true;
                                vlngTaxPeriod = vlngTaxPeriod - 12;
                                rdtmPayslipDateStart = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1);
                                rdtmPayslipDateStart = rdtmPayslipDateStart.AddMonths(1);
                                vlngTaxPeriod = vlngTaxPeriod - 1;
                                rdtmPayslipDateStart = rdtmPayslipDateStart.AddMonths(vlngTaxPeriod);
                                objPay.GetTaxWMForNextYearFromPayslipDate(rdtmPayslipDateStart, GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), enmPayFrequency, ref intCompanyWM);
                                intCompanyWM = intCompanyWM + 12;
                                intCompanyWM = intCompanyWM - 1;
                                objPay.GetStartAndEndOfTaxPeriod(intCompanyWM, strLUPayFrequencyDescription, blnNextTaxYear, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            }
                            else
                            {
                                // Periods 1 to 12 with definition 3 use the single-year clsPay
                                // tax-period call, and blnReturn stays true.
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strLUPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            }
                        }
                        else
                        {
                            if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                            {
                                // Past period 12, the PayPeriod window comes from the company
                                // calendar through clsPay rather than from vdtmPayDate.
                                if (vlngTaxPeriod > 12)
                                {
                                    blnNextTaxYear = true;
                                    objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnNextTaxYear, vlngFKCompany, vlngTaxPeriod, strLUPayFrequencyDescription, ref dtmStartDate, ref dtmEndDate, ref rdtmPayslipDateStart, ref dtmPayslipDate);
                                    rdtmPayReferencePeriodStart = rdtmPayslipDateStart;
                                    rdtmPayReferencePeriodEnd = dtmPayslipDate;
                                }
                                else
                                {
                                    // Within the year the offsets from vdtmPayDate follow the
                                    // first overload's month-based rules exactly: a whole calendar
                                    // span for last-day pay dates, otherwise N months back plus
                                    // one day.
                                    switch (strLUPayFrequencyDescription)
                                    {

                                        case "Monthly":
                                            if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                period = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-period + 1);
                                            }
                                            else
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            break;

                                        case "Quarterly":
                                            if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                period = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-period + 1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                            }
                                            else
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            break;
                                        case "Half-Yearly":
                                            if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                period = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-period + 1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                            }
                                            else
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            break;

                                        case "Annual":
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            break;
                                    }
                                    // The window ends on the pay date for all four month-based
                                    // frequencies inside the year.
                                    rdtmPayReferencePeriodEnd = vdtmPayDate;
                                }

                            }
                            else
                            {
                                // Non-PayPeriod requests past period 12 take the calendar period's
                                // start and end from the multi-year clsPay call.
                                if (vlngTaxPeriod > 12)
                                {
                                    blnNextTaxYear = true;
                                    objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnNextTaxYear, vlngFKCompany, vlngTaxPeriod, strLUPayFrequencyDescription, ref dtmStartDate, ref dtmEndDate, ref rdtmPayslipDateStart, ref dtmPayslipDate);
                                    rdtmPayReferencePeriodStart = dtmStartDate;
                                    rdtmPayReferencePeriodEnd = dtmEndDate;
                                }
                                else
                                {
                                    // Within the year the company month row gives both dates. This
                                    // is the only call in the overload whose result can make it
                                    // return false.
                                    blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod);
                                    if (blnReturn)
                                    {
                                        rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                        rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                    }
                                }
                            }
                        }

                        break;

                    default:
                        break;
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
        /// Pulls a postponement start date forward so that it is not earlier than the later of the
        /// staging and join dates. Example: staging on day 10, join on day 20, start on day 15
        /// gives day 20; a start on day 25 is kept. A start at or before GalneRen's
        /// dtm_DEFAULT_VALUE is left alone. Returns true unless something throws.
        /// </summary>
        public bool CheckPostponementStartDateNotBeforeStagingOrJoinDate(DateTime vdtmStagingDate, DateTime vdtmJoinDate, ref DateTime rdtmPRPStart)
        {
            bool blnReturn = true;
            try
            {
                if (rdtmPRPStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // The later of the two dates is the floor. When they are equal the staging
                    // branch runs, which gives the same value.
                    if (vdtmJoinDate > vdtmStagingDate)
                    {
                        if (rdtmPRPStart < vdtmJoinDate)
                        {
                            rdtmPRPStart = vdtmJoinDate;
                        }
                    }
                    else
                    {
                        if (rdtmPRPStart < vdtmStagingDate)
                        {
                            rdtmPRPStart = vdtmStagingDate;
                        }
                    }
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
        /// Fills the auto-enrolment letters view with every letter the DAL reports as still
        /// required, across all companies.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequired(ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAllAutoEnrolmentLettersWhereRequired(ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }



        /// <summary>
        /// Restricts the required-letters query to one section key, filling the same
        /// vwAutoEnrolmentLetters table type.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredBySection(int vintFKSection, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAllAutoEnrolmentLettersWhereRequiredBySection(vintFKSection, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Overload taking a string of company keys, passed through unparsed and unchecked to the
        /// string overload of SelectAllAutoEnrolmentLettersWhereRequired.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequired(string vstrPKCompanies, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAllAutoEnrolmentLettersWhereRequired(vstrPKCompanies, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the AE workers-and-contributions view for one company and submission status. The
        /// SubmissionStatus enum is cast to its underlying int for the DAL.
        /// </summary>
        public bool GetAEWorkersAndContributionsByCompanyAndSubmissionStatus(int vlngCompany, SubmissionStatus vlngSubmissionStatus, ref dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable rdtAEWorkersAndContributions)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAEWorkersAndContributionsByCompanyAndSubmissionStatus(vlngCompany, (int)vlngSubmissionStatus, ref rdtAEWorkersAndContributions);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Selects the company's funds that take part in pension sync, through
        /// SelectPensionFundByCompanyForPensionSync.
        /// </summary>
        public bool GetRowsByCompanyForPensionSync(int vlngPKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionFundByCompanyForPensionSync(vlngPKCompany, ref rdtPensionFund);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the postponement letter view with every such letter for one company, whether or
        /// not it is still required.
        /// </summary>
        public bool GetAllPostponementLettersByCompany(int vlngPKCompany, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPostponementLettersByCompany(vlngPKCompany, ref rdtPostponementLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the single-letter auto-enrolment view (vwAutoEnrolmentLetter, not the plural
        /// letters view) with all of a company's letters.
        /// </summary>
        public bool GetAllAutoEnrolmentLettersByCompany(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentLettersByCompany(vlngPKCompany, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the auto-enrolment insert view with all inserts for one company.
        /// </summary>
        public bool GetAllAutoEnrolmentInsertsByCompany(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentInsertsByCompany(vlngPKCompany, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the plural letters view with both letters and inserts for one employee key.
        /// </summary>
        public bool GetAllAutoEnrolmentLettersAndInsertsByEmployee(int vlngPKEmployee, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAllAutoEnrolmentLettersAndInsertsByEmployee(vlngPKEmployee, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Company inserts limited to those the DAL reports as still required.
        /// </summary>
        public bool GetAutoEnrolmentInsertsByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentInsertsByCompanyWhereRequired(vlngPKCompany, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the non-enrolment letter view with all such letters for one company.
        /// </summary>
        public bool GetAllNonEnrolmentLettersByCompany(int vlngPKCompany, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNonEnrolmentLettersByCompany(vlngPKCompany, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Letters for one company, pay week or month number and frequency key. The argument order
        /// is company, period, frequency, and all three are ints, so swapped arguments still
        /// compile.
        /// </summary>
        public bool GetAutoEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Company letters limited to those still required, in the single-letter view table type.
        /// </summary>
        public bool GetAutoEnrolmentLettersByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentLettersByCompanyWhereRequired(vlngPKCompany, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Inserts for one company and pay period, with the same company, period, frequency
        /// argument order as the letters method above.
        /// </summary>
        public bool GetAutoEnrolmentInsertsByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentInsertsByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Non-enrolment letters for one company and pay period; period before frequency, as in its
        /// siblings.
        /// </summary>
        public bool GetNonEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNonEnrolmentLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Postponement letters for one company and pay period, with the same int argument order.
        /// </summary>
        public bool GetPostponementLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPostponementLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtPostponementLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }


        /// <summary>
        /// Required letters for a string list of company keys, through
        /// SelectAllAutoEnrolmentLettersWhereRequiredByCompanies. This is a different DAL method
        /// from the string overload of GetAutoEnrolmentLettersWhereRequired.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredByCompanies(string vstrPKCompanies, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAllAutoEnrolmentLettersWhereRequiredByCompanies(vstrPKCompanies, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Takes a single company key despite the name. Its order is company, frequency, period,
        /// which differs from the by-pay-period methods above that take the period before the
        /// frequency.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredByCompaniesByPeriod(int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAllAutoEnrolmentLettersWhereRequiredByCompanyAndPeriod(vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtAutoEnrolmentLetters);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the letters view for one auto-enrolment history key.
        /// </summary>
        public bool GetAutoEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Letters for several history keys given as one string, forwarded to the DAL unchanged.
        /// </summary>
        public bool GetAutoEnrolmentLetterByAutoEnrolHistoryPKs(string vstrAutoEnrolHistoryPKs, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentLetterByAutoEnrolHistoryPKs(vstrAutoEnrolHistoryPKs, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the insert view for one auto-enrolment history key.
        /// </summary>
        public bool GetAutoEnrolmentInsertByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentInsertByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the postponement letter view for one auto-enrolment history key.
        /// </summary>
        public bool GetPostponementLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPostponementLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtPostponementLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the non-enrolment letter view for one auto-enrolment history key.
        /// </summary>
        public bool GetNonEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNonEnrolmentLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// vlngEmployeePKs is a string of employee keys, not a number. It is passed through without
        /// parsing.
        /// </summary>
        public bool GetAutoEnrolmentLetterByEmployee(string vlngEmployeePKs, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentLetterByEmployee(vlngEmployeePKs, ref rdtAutoEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Inserts for the employees listed in the key string, filling the insert view.
        /// </summary>
        public bool GetAutoEnrolmentInsertByEmployee(string vlngEmployeePKs, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectAutoEnrolmentInsertByEmployee(vlngEmployeePKs, ref rdtAutoEnrolmentInsert);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Non-enrolment letters for the employees listed in the key string.
        /// </summary>
        public bool GetNonEnrolmentLetterByEmployee(string vlngEmployeePKs, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectNonEnrolmentLetterByEmployee(vlngEmployeePKs, ref rdtNonEnrolmentLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Postponement letters for the employees listed in the key string.
        /// </summary>
        public bool GetPostponementLetterByEmployee(string vlngEmployeePKs, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPostponementLetterByEmployee(vlngEmployeePKs, ref rdtPostponementLetter);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Selects the company's funds through SelectPensionFundsAEForCompany into the standard
        /// fund table.
        /// </summary>
        public bool GetPensionFundsAEByCompany(int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionFundsAEForCompany(vlngFKCompany, ref rdtPensionFund);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Pension export listing all employees for one fund, frequency key and pay week or month
        /// number.
        /// </summary>
        public bool GetPensionExportAllEmployeesByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportAllEmployeesByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Same all-employees export, but the funds are picked by beneficiary type and company
        /// rather than by a fund key.
        /// </summary>
        public bool GetPensionExportAllEmployeesByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportAllEmployeesByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Pension export of all contributions for one fund and pay period.
        /// </summary>
        public bool GetPensionExportAllContributionsByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportAllContributionsByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// All-contributions export with funds selected by beneficiary type and company.
        /// </summary>
        public bool GetPensionExportAllContributionsByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportAllContributionsByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// New-member export for one fund. Membership is bounded by the reference-period dates
        /// rather than by a pay period number.
        /// </summary>
        public bool GetPensionExportAllNewMembersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportAllNewMembersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// New-member export by beneficiary type and company, through
        /// SelectPensionExportAllNewMembersByPensionFundByBeneficiaryTypeAndCompany.
        /// </summary>
        public bool GetPensionExportAllNewMembersByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportAllNewMembersByPensionFundByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Joiners export for one fund within the reference-period date range.
        /// </summary>
        public bool GetPensionExportJoinersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportJoinersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Joiners export with funds selected by beneficiary type and company over the same date
        /// range.
        /// </summary>
        public bool GetPensionExportJoinersByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionExportJoinersByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Fills the three auto-enrolment earnings limits for one pay frequency from PAYEX for the
        /// suite's tax year (the year of clsConstTaxYear's start date). PayFrequency.None gives zeros. A
        /// frequency with no case here leaves all three ref values as the caller passed them.
        /// </summary>
        public bool GetPensionQELimitsByPayFrequency(PayFrequency vlngenmPayFrequency, ref double rdblAutoEnroleUET, ref double rdblAutoEnroleTrigger, ref double rdblPensionQualEarnLET)
        {
            // Nothing assigns this after its declaration, so the method returns true or throws.
            bool blnReturn = true;
            try
            {
                PAYEX objPAYEX;
                objPAYEX = new PAYEX();
                objPAYEX.PIN = "YOUR-PAYE-PIN";
                // TaxYear is the calendar year in which clsConstTaxYear's start date falls,
                // narrowed to Int16 for PAYEX.
                objPAYEX.TaxYear = System.Convert.ToInt16(GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.Year);
                // Pension() runs after PIN and TaxYear are set and before any limit property is
                // read.
                objPAYEX.Pension();
                switch (vlngenmPayFrequency)
                {
                    case PayFrequency.PayFrequency2Weekly:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUET2Weekly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTrigger2Weekly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLET2Weekly;
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUET4Weekly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTrigger4Weekly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLET4Weekly;
                        break;
                    case PayFrequency.PayFrequencyAnnually:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETAnnually;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerAnnually;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETAnnually;
                        break;
                    // Half-yearly reads PAYEX's Biannually properties.
                    case PayFrequency.PayFrequencyHalfYearly:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETBiannually;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerBiannually;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETBiannually;
                        break;
                    case PayFrequency.PayFrequencyMonthly:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETMonthly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerMonthly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETMonthly;
                        break;
                    // None zeroes all three outputs without reading any PAYEX property, although
                    // Pension() has already run.
                    case PayFrequency.PayFrequencyNone:
                        rdblAutoEnroleUET = 0.0;
                        rdblAutoEnroleTrigger = 0.0;
                        rdblPensionQualEarnLET = 0.0;
                        break;
                    case PayFrequency.PayFrequencyQuarterly:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETQuarterly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerQuarterly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETQuarterly;
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        rdblAutoEnroleUET = objPAYEX.WorkplacePensionQualEarnUETWeekly;
                        rdblAutoEnroleTrigger = objPAYEX.WorkplacePensionAutoEnroleTriggerWeekly;
                        rdblPensionQualEarnLET = objPAYEX.WorkplacePensionQualEarnLETWeekly;
                        break;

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
            return blnReturn;
        }
        /// <summary>
        /// Copies start and end dates from the company calendar row numbered vintPeriodNumber for
        /// the given frequency description. Only Weekly, 2-weekly, 4-weekly and Monthly are
        /// handled; any other description returns true with both dates unchanged. The [0] reads
        /// follow the lookup directly, so a period with no calendar row makes the indexer throw,
        /// and that exception propagates.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnReturn = true;
            // These lookup objects are created but the switch below matches the description string
            // directly.
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        break;
                    case "2-weekly":
                        blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        break;
                    case "4-weekly":
                        blnReturn = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        break;
                    case "Monthly":
                        blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                        dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        break;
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
        /// Like the five-date overload, but also returns the calendar row's pay date and a payslip
        /// window ending on it. The window starts 6 days back for weekly, 13 for 2-weekly and 27
        /// for 4-weekly. For monthly it starts the month's length back, plus one day.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime dtmPayslipDate)
        {
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            int period = 0;

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                        // Seven days inclusive: a pay date on the 14th gives a payslip start on
                        // the 8th.
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays(-6);
                        break;
                    case "2-weekly":
                        blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays(-13);
                        break;
                    case "4-weekly":
                        blnReturn = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays(-27);
                        break;
                    case "Monthly":
                        blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                        dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                        // A pay date on day 31 of a 31-day month steps back 30 days to the 1st. A
                        // pay date on the 25th of that month also steps back 30 days and lands in
                        // the previous month.
                        period = DateTime.DaysInMonth(dtmPayslipDate.Year, dtmPayslipDate.Month);
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays(-period + 1);
                        break;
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
        /// Variant that returns the calendar row's pay date but computes no payslip start; the same
        /// four descriptions are handled, and the same row must exist.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime dtmPayslipDate)
        {
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                        break;
                    case "2-weekly":
                        blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                        break;
                    case "4-weekly":
                        blnReturn = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                        break;
                    case "Monthly":
                        blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber);
                        dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                        dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                        break;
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
        /// Resolves a period that may lie past a fixed anchor row in the company calendar. With
        /// blnNextTaxYear false, it defers to the payslip overload of GetStartAndEndOfPayPeriod and
        /// does not keep that call's result. With it true, the anchor is week 53, two-week 54,
        /// four-week 56 or month 12, and later periods are offsets from the anchor's dates.
        /// </summary>
        public bool GetStartAndEndOfPayPeriodMultiTaxYear(bool blnNextTaxYear, int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime rdtmStartDate, ref DateTime rdtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime rdtmPayslipDate)
        {
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            int period = 0;
            int periods = 0;
            try
            {
                if (blnNextTaxYear)
                {
                    switch (strPayFrequency)
                    {
                        case "Weekly":
                            if (blnNextTaxYear)
                            {
                                // Week 53 is the anchor. Period 55 moves start, end and payslip
                                // date by (55 - 53) × 7 = 14 days, and the payslip start is then 6
                                // days before the payslip date. Periods of 53 or below keep week
                                // 53's dates unchanged.
                                blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, 53);
                            }
                            else
                            {
                                blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber);
                            }
                            rdtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            rdtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                            rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                            if (vintPeriodNumber > 53)
                            {
                                period = vintPeriodNumber - 53;
                                rdtmStartDate = rdtmStartDate.AddDays(period * 7);
                                rdtmEndDate = rdtmEndDate.AddDays(period * 7);
                                rdtmPayslipDate = rdtmPayslipDate.AddDays(period * 7);
                            }
                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-6);
                            break;
                        case "2-weekly":
                            if (blnNextTaxYear)
                            {
                                // The anchor is two-week row 54, and each period number beyond it
                                // adds 7 days: period 56 adds 14 days. The payslip window spans 14
                                // days (13 back).
                                blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, 54);
                            }
                            else
                            {
                                blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                            }
                            rdtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            rdtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                            rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                            if (vintPeriodNumber > 54)
                            {
                                period = vintPeriodNumber - 54;
                                rdtmStartDate = rdtmStartDate.AddDays(period * 7);
                                rdtmEndDate = rdtmEndDate.AddDays(period * 7);
                                rdtmPayslipDate = rdtmPayslipDate.AddDays(period * 7);
                            }
                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-13);
                            break;
                        case "4-weekly":
                            if (blnNextTaxYear)
                            {
                                // The anchor is four-week row 56; period 60 adds (60 - 56) × 7 =
                                // 28 days, and the payslip window reaches 27 days back.
                                blnReturn = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, 56);
                            }
                            else
                            {
                                blnReturn = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                            }
                            rdtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            rdtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                            rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                            if (vintPeriodNumber > 56)
                            {
                                period = vintPeriodNumber - 56;
                                rdtmStartDate = rdtmStartDate.AddDays(period * 7);
                                rdtmEndDate = rdtmEndDate.AddDays(period * 7);
                                rdtmPayslipDate = rdtmPayslipDate.AddDays(period * 7);
                            }
                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-27);
                            break;
                        case "Monthly":
                            if (blnNextTaxYear)
                            {
                                // The anchor is month 12. Period 14 shifts all three dates by 2
                                // months through AddMonths, which clamps to month end, so a 31st
                                // lands on the 30th of a 30-day month.
                                blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, 12);
                            }
                            else
                            {
                                blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber);
                            }
                            rdtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            rdtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                            if (vintPeriodNumber > 12)
                            {
                                period = vintPeriodNumber - 12;
                                rdtmStartDate = rdtmStartDate.AddMonths(period);
                                rdtmEndDate = rdtmEndDate.AddMonths(period);
                                rdtmPayslipDate = rdtmPayslipDate.AddMonths(period);
                            }
                            // The payslip start is the month's length back from the shifted
                            // payslip date, plus one day. A payslip on day 30 of a 30-day month
                            // gives the 1st.
                            periods = DateTime.DaysInMonth(rdtmPayslipDate.Year, rdtmPayslipDate.Month);
                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-periods + 1);
                            break;
                    }
                }
                else
                {
                    // This call's boolean is not kept, so the path returns true unless an
                    // exception is thrown.
                    GetStartAndEndOfPayPeriod(vintPKCompany, vintPeriodNumber, strPayFrequency, ref rdtmStartDate, ref rdtmEndDate, ref rdtmPayslipDateStart, ref rdtmPayslipDate);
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
        /// Overload without a pay date. For PayPeriod requests the end comes from the company
        /// calendar row's pay date, and the start is counted back from it. Definition 3 uses clsPay
        /// tax-period dates; other types use the calendar row's start and end. Returns false for an
        /// unhandled description or a failed calendar lookup.
        /// </summary>
        public bool GetPayReferencePeriod(ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, PayPeriodPRPType venmPayPeriodPRPType, int vlngFKCompany)
        {
            bool blnReturn = false;
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory objPayHistory = new clsPayHistory();
            DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryDataTable dtPayHistory = new DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryDataTable();
            string strLUPayFrequencyDescription = "";
            DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new DORVAVO.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            int period;

            clsPay objPay = new clsPay();
            try
            {
                // The frequency fallback works as in the first overload: the pay history is read
                // only when the lookup fails and the description is blank.
                if (!objLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequencyDescription, vlngFKLUPayFrequency))
                {
                    if (strLUPayFrequencyDescription == "")
                    {
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dtPayHistory))
                        {
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow rdrPayHistory = (DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];
                                vlngFKLUPayFrequency = rdrPayHistory.lngFKPayFrequency;
                                if (objLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequencyDescription, vlngFKLUPayFrequency))
                                {
                                }
                            }
                        }
                    }
                }

                switch (strLUPayFrequencyDescription)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        if (lngenmPRPDefinition == 3)
                        {
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strLUPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnReturn = true;
                        }
                        else
                        {
                            switch (strLUPayFrequencyDescription)
                            {

                                case "Weekly":
                                    if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                                    {
                                        // The week row's pay date ends a seven-day window: a pay
                                        // date on the 14th gives a start on the 8th.
                                        blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngFKCompany, vlngTaxPeriod);
                                        if (blnReturn)
                                        {
                                            rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmPayDate;
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-6);
                                        }
                                    }
                                    else
                                    {
                                        blnReturn = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngFKCompany, vlngTaxPeriod);
                                        if (blnReturn)
                                        {
                                            rdtmPayReferencePeriodStart = dtCompanyWeek[0].dtmWeekStartDate;
                                            rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmWeekEndDate;
                                        }
                                    }
                                    break;

                                case "2-weekly":
                                    {
                                        if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                                        {
                                            // The tax period is used as given for the two-week
                                            // lookup; no rounding to an even number happens in
                                            // this overload.
                                            blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngFKCompany, vlngTaxPeriod);
                                            if (blnReturn)
                                            {
                                                rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmPayDate;
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-13);
                                            }
                                        }
                                        else
                                        {
                                            blnReturn = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngFKCompany, vlngTaxPeriod);
                                            if (blnReturn)
                                            {
                                                rdtmPayReferencePeriodStart = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                                rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                            }
                                        }
                                        break;
                                    }
                                case "4-weekly":
                                    {
                                        // The four-week row is fetched once, before the type is
                                        // checked, and the period is not rounded to a multiple of
                                        // 4.
                                        blnReturn = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vlngFKCompany, vlngTaxPeriod);
                                        if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                                        {
                                            if (blnReturn)
                                            {
                                                rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmPayDate;
                                                // Twenty-eight days inclusive: a pay date on the
                                                // 28th gives a start on the 1st.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-27);
                                            }
                                        }
                                        else
                                        {
                                            if (blnReturn)
                                            {
                                                rdtmPayReferencePeriodStart = dtCompanyFourWeek[0].dtmWeekStartDate;
                                                rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmWeekEndDate;
                                            }
                                        }
                                        break;
                                    }


                            }
                        }
                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        if (lngenmPRPDefinition == 3)
                        {
                            objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strLUPayFrequencyDescription, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnReturn = true;
                        }
                        else
                        {
                            if (venmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                            {
                                // If this lookup fails, both dates are left as passed in and
                                // false is returned.
                                if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod))
                                {
                                    // For all four month-based frequencies, the company month
                                    // numbered by the tax period supplies the end, and the start
                                    // is counted back from it.
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmPayDate;

                                }
                                else
                                {
                                    break;
                                }

                                switch (strLUPayFrequencyDescription)
                                {

                                    case "Monthly":
                                        // An end on the last day of its month spans that whole
                                        // month: day 31 of a 31-day month goes back 30 days to the
                                        // 1st. Otherwise the window runs one month back plus a
                                        // day, so the 15th starts on the 16th of the prior month.
                                        if (rdtmPayReferencePeriodEnd.Day == DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                        {
                                            period = DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-period + 1);
                                        }
                                        else
                                        {
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnReturn = true;
                                        break;

                                    case "Quarterly":
                                        // A last-day end date runs from the 1st of its month back
                                        // two further months; any other day goes three months back
                                        // plus one day.
                                        if (rdtmPayReferencePeriodEnd.Day == DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                        {
                                            period = DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-period + 1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                        }
                                        else
                                        {
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-3);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnReturn = true;
                                        break;
                                    case "Half-Yearly":
                                        // A last-day end date runs from the 1st of its month back
                                        // five further months; otherwise six months back plus one
                                        // day.
                                        if (rdtmPayReferencePeriodEnd.Day == DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                        {
                                            period = DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-period + 1);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                        }
                                        else
                                        {
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-6);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        }
                                        blnReturn = true;
                                        break;

                                    case "Annual":
                                        // Twelve months back plus one day, with no last-day case:
                                        // an end on the 5th starts on the 6th a year earlier.
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-12);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        blnReturn = true;
                                        break;
                                }
                            }
                            else
                            {
                                // Non-PayPeriod types take the company month's start and end
                                // directly, for all four month-based frequencies.
                                blnReturn = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngFKCompany, vlngTaxPeriod);
                                if (blnReturn)
                                {
                                    rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                }
                            }

                        }
                        break;
                    default:
                        break;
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
        /// Fills the declaration-of-compliance view for one company. blnNotSubmittedOnly goes to
        /// the DAL as given and is not interpreted here.
        /// </summary>
        public bool GetDeclarationOfComplianceByCompany(int vintPKCompany, bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectDeclarationOfComplianceByCompany(vintPKCompany, blnNotSubmittedOnly, ref rdtDeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Declarations for several companies given as a string of keys, with the same
        /// not-submitted switch.
        /// </summary>
        public bool GetDeclarationOfComplianceByCompanyPKs(string vstrCompanyPKs, bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectDeclarationOfComplianceByCompanyPKs(vstrCompanyPKs, blnNotSubmittedOnly, ref rdtDeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Declarations for every company in one section.
        /// </summary>
        public bool GetDeclarationOfComplianceBySection(int vintSection, bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectDeclarationOfComplianceBySection(vintSection, blnNotSubmittedOnly, ref rdtDeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Declarations across all companies, limited only by the not-submitted switch.
        /// </summary>
        public bool GetDeclarationOfComplianceAllCompanies(bool blnNotSubmittedOnly, ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectDeclarationOfComplianceAllCompanies(blnNotSubmittedOnly, ref rdtDeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the re-declaration view for one company; it mirrors
        /// GetDeclarationOfComplianceByCompany with a separate table type.
        /// </summary>
        public bool GetRedeclarationOfComplianceByCompany(int vintPKCompany, bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectRedeclarationOfComplianceByCompany(vintPKCompany, blnNotSubmittedOnly, ref rdtRedeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Re-declarations for a string of company keys.
        /// </summary>
        public bool GetRedeclarationOfComplianceByCompanyPKs(string vstrCompanyPKs, bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectRedeclarationOfComplianceByCompanyPKs(vstrCompanyPKs, blnNotSubmittedOnly, ref rdtRedeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Re-declarations for one section.
        /// </summary>
        public bool GetRedeclarationOfComplianceBySection(int vintSection, bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectRedeclarationOfComplianceBySection(vintSection, blnNotSubmittedOnly, ref rdtRedeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Re-declarations across all companies.
        /// </summary>
        public bool GetRedeclarationOfComplianceAllCompanies(bool blnNotSubmittedOnly, ref dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable rdtRedeclarationOfCompliance)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectRedeclarationOfComplianceAllCompanies(blnNotSubmittedOnly, ref rdtRedeclarationOfCompliance);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the provider API submission view with all submissions, through
        /// spxSelectPensionProviderAPISubmissions.
        /// </summary>
        public bool GetPensionProviderAPISubmissions(ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.spxSelectPensionProviderAPISubmissions(ref rdtPensionProviderAPISubmission);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the same submission view for one transaction key.
        /// </summary>
        public bool GetPensionProviderAPISubmissionByTransactionId(int intPKTransaction, ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.spxSelectPensionProviderAPISubmissionByTransactionId(intPKTransaction, ref rdtPensionProviderAPISubmission);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the submission view for one job identifier string.
        /// </summary>
        public bool GetPensionProviderAPISubmissionByJobId(string strJobId, ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.spxSelectPensionProviderAPISubmissionByJobId(strJobId, ref rdtPensionProviderAPISubmission);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the fund-and-last-paid-period view for one scheme reference.
        /// </summary>
        public bool GetPensionFundAndLastPaidPeriodBySchemeRef(string vstrSchemeRef, ref dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable rdtPensionFundAndLastPaidPeriod)
        {
            bool blnReturn = true;
            clsDALPensionFund objDAL = new clsDALPensionFund();
            try
            {
                blnReturn = objDAL.SelectPensionFundAndLastPaidPeriodBySchemeRef(vstrSchemeRef, ref rdtPensionFundAndLastPaidPeriod);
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
        /// The answer is the boolean returned by the fund lookup on beneficiary type description
        /// and company. The rows it loads are not examined here.
        /// </summary>
        public bool IsPensionProviderInThisCompany(string vstrPensionProviderName, int vintCompanyPK)
        {
            bool blnReturn = false;
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();
            try
            {
                blnReturn = GetPensionFundByBeneficiaryTypeDescriptionAndCompany(vstrPensionProviderName, vintCompanyPK, ref dtPensionFund);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Static helper that classifies a fund's contribution method. It loads the fund through a
        /// new clsPensionFund and returns None if the lookup reports false. Otherwise it returns
        /// NetPay, SalaryExchange or BasicRateTaxRelief from the row's flags.
        /// </summary>
        public static PensionCalculationOperation GetPensionCalculationOperation(int lngPKPensionFund)
        {
            PensionCalculationOperation enmPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.None;
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();
            clsPensionFund objPensionFund = new clsPensionFund();
            try
            {
                if (objPensionFund.GetPensionFundRow(lngPKPensionFund, ref dtPensionFund))
                {
                    // Net pay takes precedence: a fund with both blnNetPayArrangement and
                    // blnSalaryExchange set yields NetPay, and a fund with neither yields
                    // BasicRateTaxRelief.
                    if (dtPensionFund[0].blnNetPayArrangement)
                    {
                        enmPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.NetPay;
                    }
                    else if (dtPensionFund[0].blnSalaryExchange)
                    {
                        enmPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.SalaryExchange;
                    }
                    else
                    {
                        enmPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.BasicRateTaxRelief;
                    }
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
            return enmPensionCalculationOperation;

        }

        /// <summary>
        /// Static helper that copies a fund's contribution flags and calculation method onto the
        /// caller's PAYEX object. Only the properties assigned below are changed; a failed fund
        /// lookup leaves objPAYEX as it was.
        /// </summary>
        public static void PopulatePAYEXFromPensionFund(int lngFKPensionFund, ref PAYEX objPAYEX)
        {
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            try
            {
                if (objPensionFund.GetPensionFundRow(lngFKPensionFund, ref dtPensionFund))
                {
                    // Only the first loaded row is used; a true lookup is taken to mean it exists.
                    dstPensionFund.tblPensionFundRow drPensionFund = dtPensionFund[0];

                    // Employee and employer flags are copied in pairs onto PAYEX's properties
                    // ending in 3. The fund's above-UEL flags go to the CalcAboveLEL3 properties.
                    objPAYEX.EeGrossLessBasicRateTax3 = drPensionFund.blnEeGrossLessBasicRateTax;
                    objPAYEX.ErGrossLessBasicRateTax3 = drPensionFund.blnErGrossLessBasicRateTax;
                    objPAYEX.EeCalcBetweenLELandUAP3 = drPensionFund.blnEeCalcBetweenLELandUAP;
                    objPAYEX.ErCalcBetweenLELandUAP3 = drPensionFund.blnErCalcBetweenLELandUAP;
                    objPAYEX.EeCalcBetweenLELandUEL3 = drPensionFund.blnEeCalcBetweenLELandUEL;
                    objPAYEX.ErCalcBetweenLELandUEL3 = drPensionFund.blnErCalcBetweenLELandUEL;
                    objPAYEX.EeCalcAboveLEL3 = drPensionFund.blnEeAboveUEL;
                    objPAYEX.ErCalcAboveLEL3 = drPensionFund.blnErAboveUEL;
                    objPAYEX.EECalcAELowerAndUpper3 = drPensionFund.blnEmployeeCalcBetweenAELowerAndUpper;
                    objPAYEX.ERCalcAELowerAndUpper3 = drPensionFund.blnErCalcBetweenAELowerAndUpper;
                    // The fund row is read a second time here, through
                    // GetPensionCalculationOperation, which opens its own DAL call. PAYEX numbers its
                    // operations its own way, so each is handed over by name.
                    PensionCalculationOperation enmOperation = clsPensionFund.GetPensionCalculationOperation(drPensionFund.lngPKPensionFund);
                    // If the second read finds no row, the operation is None, and PAYEX receives
                    // its Unknown value rather than one of the three named methods.
                    objPAYEX.NetPayArrangementPens3 = enmOperation == PensionCalculationOperation.NetPay ? PAYEX.qgPensionCalculationOperation.qgPensionCalculationOperationNetPayArrangement
                        : enmOperation == PensionCalculationOperation.SalaryExchange ? PAYEX.qgPensionCalculationOperation.qgPensionCalculationOperationSalaryExchange
                        : enmOperation == PensionCalculationOperation.BasicRateTaxRelief ? PAYEX.qgPensionCalculationOperation.qgPensionCalculationOperationReliefAtSource
                        : PAYEX.qgPensionCalculationOperation.qgPensionCalculationOperationUnknown;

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
        }
    }
}
