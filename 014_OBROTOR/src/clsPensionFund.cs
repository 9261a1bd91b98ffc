/*
 * Business-layer operations for pension fund records, and for the auto-enrolment, letter, export
 * and pension sync data tied to them, plus date logic for pay reference periods. Most methods
 * create a fresh clsDALPensionFund, forward their arguments, and return its bool with results in a
 * ref data table. Inserts and updates pass the row through clsPensionFundValidate first, and the
 * transactional overloads hand the caller's connection and transaction straight on. The period
 * methods branch on the pay frequency's description text and on the PRP basis and type. They take
 * dates from clsPay, from the company week, two-week, four-week or month tables, or from
 * arithmetic on a pay date. No state survives between calls.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;


namespace OBROTOR
{
    /// <summary>
    /// No fields are declared, so each call stands alone and methods can be called in any order on
    /// any instance. Every method follows one result convention. True or false comes from
    /// validation or from the data, lookup or pay method it called. An exception from any step is
    /// caught and rethrown as the same exception object, so callers have to handle both a false
    /// return and a thrown error.
    /// </summary>
    public class clsPensionFund
    {


        /// <summary>
        /// Fills a row the caller has already created with neutral values: 0 for keys and
        /// enum-coded integers, 0 for amounts and percentages, false for flags, an empty string for
        /// text, and the shared default date constant for dates. The primary key lngPKPensionFund
        /// is not written. SaveRow sends any row whose key is above zero to UpdateRow, so whatever
        /// key the row already holds decides how a later save is routed.
        /// </summary>
        public bool SetRowDefaults(ref dstPensionFund.tblPensionFundRow rdrPensionFund)
        {
            // Starts true and is never set false on a path that returns, because both catch blocks
            // rethrow; callers get either true or an exception.
            bool blnFunctionOk = true;
            try
            {
                // assign default variables
                rdrPensionFund.lngFKCompany = (int)0;
                // Foreign keys in this list start at 0, so a defaulted row points at no company,
                // ledger, beneficiary, AE group, payment source or submission until the caller
                // assigns one. The GetRowsByFK and DeleteRowsByFK methods below filter on these
                // same columns.
                rdrPensionFund.lngFKGeneralLedger = (int)0;
                rdrPensionFund.strPensionFundName = "";
                // this is and should be an empty string as it is what is displayed when showing a new initialised employee link record
                rdrPensionFund.strSchemeRef = "";
                // The SCONCOMP and SCONCOSR groups each get an empty code, an empty suffix and
                // scheme type 0, so the three fields of each group start out consistent with one
                // another.
                rdrPensionFund.strSCONCOMP = "";
                rdrPensionFund.strSCONCOMPSuffix = "";
                rdrPensionFund.lngSCONCOMPSchemeType = (int)0;
                rdrPensionFund.strSCONCOSR = "";
                rdrPensionFund.strSCONCOSRSuffix = "";
                rdrPensionFund.lngSCONCOSRSchemeType = (int)0;
                rdrPensionFund.blnIRAPP = (bool)false;
                // This and the other lngenm and type columns take a plain 0, which means whatever
                // member of the matching enum has the value 0; no enum type is referenced anywhere
                // in this method.
                rdrPensionFund.lngECONSCONSelection = (int)0;
                rdrPensionFund.blnGrossLessBasicRateTax = (bool)false;
                rdrPensionFund.blnHoliday = (bool)false;
                // Every date column gets the default date constant, so a new row holds a value in
                // each one. CheckPostponementStartDateNotBeforeStagingOrJoinDate recognises an
                // unset date by comparing against a default date constant from a different
                // constants class, so that test only treats these defaults as unset if the two
                // constants agree.
                rdrPensionFund.dtmLockedDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.strLockedBy = "";
                rdrPensionFund.dtmCreationDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.dtmModificationDate = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.blnEeGrossLessBasicRateTax = (bool)false;
                rdrPensionFund.blnErGrossLessBasicRateTax = (bool)false;
                rdrPensionFund.blnEeCalcBetweenLELandUAP = (bool)false;
                rdrPensionFund.blnErCalcBetweenLELandUAP = (bool)false;
                rdrPensionFund.blnEeCalcBetweenLELandUEL = (bool)false;
                rdrPensionFund.blnErCalcBetweenLELandUEL = (bool)false;
                rdrPensionFund.blnErPaysEeNIRebate = (bool)false;
                // Percentages, contribution limits and the NIC reinvestment amount start at 0 as
                // doubles, so the row carries no rate or limit until the caller sets one.
                rdrPensionFund.dblEePercentage = (double)0;
                rdrPensionFund.dblErPercentage = (double)0;
                rdrPensionFund.blnEeAboveUEL = (bool)false;
                rdrPensionFund.blnErAboveUEL = (bool)false;
                rdrPensionFund.blnQualifyingScheme = (bool)false;
                rdrPensionFund.dblMaximumContribution = (double)0;
                rdrPensionFund.blnNetPayArrangement = (bool)false;
                rdrPensionFund.blnMaxContribution = (bool)false;
                rdrPensionFund.blnEmployeeCalcBetweenAELowerAndUpper = (bool)false;
                rdrPensionFund.blnErCalcBetweenAELowerAndUpper = (bool)false;
                rdrPensionFund.dblMinEEContribution = (double)0;
                rdrPensionFund.dblMinTotalContribution = (double)0;
                rdrPensionFund.lngFKBeneficiary = (int)0;
                rdrPensionFund.blnDefaultAEPension = (bool)false;
                rdrPensionFund.lngAEPensionType = (int)0;
                rdrPensionFund.blnSelfCertified = (bool)false;
                rdrPensionFund.blnSalaryExchange = (bool)false;
                rdrPensionFund.dblErNICReinvestment = (double)0;
                rdrPensionFund.strNOWPayCode = "";
                rdrPensionFund.strNOWERCode = "";
                rdrPensionFund.strNOWSchemeCode = "";
                rdrPensionFund.blnPapdisFormat = (bool)false;
                rdrPensionFund.lngFKAEGroup = (int)0;
                rdrPensionFund.lngFKPaymentSource = (int)0;
                rdrPensionFund.blnUseQEDefinitionForPensionablePay = (bool)false;
                rdrPensionFund.lngWPKPensionFund = (int)0;
                rdrPensionFund.lngenmPortalRowStatus = (int)0;
                rdrPensionFund.dtmSchemeSetupSubmissionSent = QUAVOLIX.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPensionFund.lngAcknowledgementId = (int)0;
                rdrPensionFund.blnPensionSyncScopeSubmitted = (bool)false;
                rdrPensionFund.blnUsePensionProviderAPI = (bool)false;
                rdrPensionFund.lngFKSchemeSetupSubmissionID = (int)0;
                rdrPensionFund.lngenmPensionSchemeStatus = (int)0;
                rdrPensionFund.lngenmEmployeeReferenceTypeForComms = (int)0;
                rdrPensionFund.strPensionSchemeRegistryNumber = "";
                // This is the last assignment. A column added to the pension fund table is not
                // covered automatically; it needs its own line here, or it keeps whatever value
                // the new row started with.
                rdrPensionFund.lngWFKCompany = 0;
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                // Never returned, because the throw on the next line leaves the method.
                // SqlException is caught before System.Exception because C# rejects a general
                // catch placed ahead of a more specific one. Both blocks rethrow the same
                // exception object.
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Loads the record with primary key vintPK into the caller's table through
        /// clsDALPensionFund.SelectRow and returns that call's bool. The table is passed by ref, so
        /// the DAL may fill the given instance or assign a new one; read it from the caller's
        /// variable after the call.
        /// </summary>
        public bool GetPensionFundRow(int vintPK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            // A new DAL object is created per call. No connection or transaction is given, unlike
            // the transactional InsertRow, UpdateRow and SaveRow overloads.
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                // The DAL's bool passes through unchanged. Whether an unknown key yields false or
                // just an empty table is decided inside SelectRow, not here.
                blnFunctionOk = objDALPensionFund.SelectRow(vintPK,
                                                                ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Fills the caller's table through SelectRows with no filter from this layer, so the
        /// number of records that arrive is decided entirely by that DAL query.
        /// </summary>
        public bool GetPensionFundRows(ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectRows(ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Deletes one record by primary key through DeleteRow. This layer does no validation and
        /// no check for dependent records before the call, and the returned bool is the DAL's.
        /// </summary>
        public bool DeletePensionFundRow(int vintPK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Takes no arguments and forwards straight to DeleteRows. Whatever set of records that DAL
        /// method removes goes without any confirmation or validation here.
        /// </summary>
        public bool DeletePensionFundRows()
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Validates the row, then inserts it and reports the new primary key through
        /// rintPKRowJustInserted. The message list goes to ValidatePensionFund by ref, so anything
        /// that method adds reaches the caller. When validation fails, the DAL is never called, the
        /// method returns false without throwing, and rintPKRowJustInserted keeps the value the
        /// caller passed.
        /// </summary>
        public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund,
                                            ref int rintPKRowJustInserted,
                                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            // The validator is created per call. The insert below sits inside its test, so a row
            // that fails business validation never reaches the database through this method.
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();
            try
            {
                // perform business level validation
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund,
                                                                ref rlsBLLMessage))
                {
                    // Data level validation is performed in DAL
                    blnFunctionOk = objDALPensionFund.InsertRow(vdrPensionFund,
                                                                    ref rintPKRowJustInserted);
                }
                else
                {
                    //check for failure in previous BLL validation function calls
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Transactional form of InsertRow, with the same validate-then-insert order; the caller's
        /// connection and transaction are handed by ref to the DAL insert. Nothing here opens,
        /// commits or rolls back, so the caller owns the transaction. A validation failure returns
        /// false before the DAL touches the transaction, leaving the decision to roll back or
        /// continue with the caller.
        /// </summary>
        public bool InsertRow(dstPensionFund.tblPensionFundRow vdrPensionFund,
                                            ref int rintPKRowJustInserted,
                                            ref List<clsBLLMessage> rlsBLLMessage,
                                            ref System.Data.SqlClient.SqlConnection rcnn,
                                            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();
            try
            {
                // perform business level validation
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund,
                                                                ref rlsBLLMessage))
                {
                    // Data level validation is performed in DAL
                    blnFunctionOk = objDALPensionFund.InsertRow(vdrPensionFund,
                                                                    ref rintPKRowJustInserted,
                                                                    ref rcnn,
                                                                    ref rtrn);
                }
                else
                {
                    //check for failure in previous BLL validation function calls
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Validates, then updates through the DAL. Only the row is passed on, so the record to
        /// change can only be identified from the row's own contents. Unlike InsertRow, no key
        /// comes back.
        /// </summary>
        public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund,
                                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();
            try
            {
                // perform business level validation
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund,
                                                                ref rlsBLLMessage))
                {
                    // Data level validation is performed in DAL
                    blnFunctionOk = objDALPensionFund.UpdateRow(vdrPensionFund);
                }
                else
                {
                    //check for failure in previous BLL validation function calls
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Transactional form of UpdateRow. Validation runs before any database work, so a rejected
        /// row leaves the caller's connection and transaction as they were. Committing or rolling
        /// back remains the caller's job either way.
        /// </summary>
        public bool UpdateRow(dstPensionFund.tblPensionFundRow vdrPensionFund,
                                            ref List<clsBLLMessage> rlsBLLMessage,
                                            ref System.Data.SqlClient.SqlConnection rcnn,
                                            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFundValidate objPensionFundValidate = new clsPensionFundValidate();
            try
            {
                // perform business level validation
                if (objPensionFundValidate.ValidatePensionFund(vdrPensionFund,
                                                                ref rlsBLLMessage))
                {
                    // Data level validation is performed in DAL
                    blnFunctionOk = objDALPensionFund.UpdateRow(vdrPensionFund,
                                                                    ref rcnn,
                                                                    ref rtrn);
                }
                else
                {
                    //check for failure in previous BLL validation function calls
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Routes a row to UpdateRow when lngPKPensionFund is above zero, and to InsertRow
        /// otherwise, including for 0 and negative keys. A row with key 17 is updated, and
        /// rintPKRowJustInserted keeps its incoming value. A row with key 0 is inserted and
        /// receives the new key there. Either way validation runs once, inside the method chosen.
        /// </summary>
        public bool SaveRow(dstPensionFund.tblPensionFundRow vdrPensionFund,
                                            ref int rintPKRowJustInserted,
                                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionOk = true;
            try
            {
                // The whole insert-or-update decision rests on this one comparison. A row meant
                // for update must carry its real positive key, because a placeholder of 0 or below
                // is inserted as a new record.
                if (vdrPensionFund.lngPKPensionFund > 0)
                {
                    blnFunctionOk = UpdateRow(vdrPensionFund,
                                                ref rlsBLLMessage);
                }
                else
                {
                    blnFunctionOk = InsertRow(vdrPensionFund,
                                                    ref rintPKRowJustInserted,
                                                    ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Same key test as the other SaveRow. It passes the connection and transaction to
        /// whichever of the transactional UpdateRow or InsertRow runs, so both outcomes join the
        /// caller's transaction.
        /// </summary>
        public bool SaveRow(dstPensionFund.tblPensionFundRow vdrPensionFund,
                                            ref int rintPKRowJustInserted,
                                            ref List<clsBLLMessage> rlsBLLMessage,
                                            ref System.Data.SqlClient.SqlConnection rcnn,
                                            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnFunctionOk = true;
            try
            {
                if (vdrPensionFund.lngPKPensionFund > 0)
                {
                    blnFunctionOk = UpdateRow(vdrPensionFund,
                                                ref rlsBLLMessage,
                                                ref rcnn,
                                                ref rtrn);
                }
                else
                {
                    blnFunctionOk = InsertRow(vdrPensionFund,
                                                    ref rintPKRowJustInserted,
                                                    ref rlsBLLMessage,
                                                    ref rcnn,
                                                    ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Fills the table with records whose company foreign key matches vintFK, using
        /// SelectByFKCompany. The GetRowsBy methods that follow share this shape: one DAL filter
        /// call, its bool returned unchanged, and the filter value passed as given with no range
        /// check here.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByFKCompany(vintFK,
                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Filtered on the general ledger key through SelectByFKGeneralLedger. SetRowDefaults
        /// writes 0 into lngFKGeneralLedger, so rows saved without a ledger hold 0 there; what a
        /// filter value of 0 returns is settled by the DAL query.
        /// </summary>
        public bool GetRowsByFKGeneralLedger(int vintFK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByFKGeneralLedger(vintFK,
                                                                                ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Filtered on the beneficiary key through SelectByFKBeneficiary. As with the other key
        /// filters, vintFK is not checked for being positive before the call.
        /// </summary>
        public bool GetRowsByFKBeneficiary(int vintFK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByFKBeneficiary(vintFK,
                                                                            ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Returns the records linked to one AE group key through SelectByFKAEGroup. On rows
        /// created with SetRowDefaults, that key is 0 until a caller sets it.
        /// </summary>
        public bool GetRowsByFKAEGroup(int vintFK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByFKAEGroup(vintFK,
                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Filtered on the integer payment source key. GetRowsBySchemeRefAndPaymentSource further
        /// down takes the payment source as a string instead, so the two are not interchangeable
        /// for callers.
        /// </summary>
        public bool GetRowsByFKPaymentSource(int vintFK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByFKPaymentSource(vintFK,
                                                                                ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Filtered on the scheme setup submission key through SelectByFKSchemeSetupSubmissionID;
        /// SetRowDefaults leaves that key at 0 on new rows.
        /// </summary>
        public bool GetRowsByFKSchemeSetupSubmissionID(int vintFK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByFKSchemeSetupSubmissionID(vintFK,
                                                                                ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The only key filter here that accepts a long. vlngWFK reaches SelectByWFKCompany
        /// unchanged, with no narrowing to int in this layer.
        /// </summary>
        public bool GetRowsByWFKCompany(long vlngWFK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByWFKCompany(vlngWFK,
                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// venm is the integer value of the portal row status enum, matching the integer column
        /// lngenmPortalRowStatus. The method accepts any int, so callers cast the enum themselves,
        /// and nothing here checks that the value is a defined member.
        /// </summary>
        public bool GetRowsByEnumPortalRowStatus(int venm,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByEnumPortalRowStatus(venm,
                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Same pattern for the pension scheme status column lngenmPensionSchemeStatus: any int is
        /// forwarded to SelectByEnumPensionSchemeStatus without a range check.
        /// </summary>
        public bool GetRowsByEnumPensionSchemeStatus(int venm,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByEnumPensionSchemeStatus(venm,
                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Same pattern for lngenmEmployeeReferenceTypeForComms: the int is forwarded unchanged to
        /// SelectByEnumEmployeeReferenceTypeForComms.
        /// </summary>
        public bool GetRowsByEnumEmployeeReferenceTypeForComms(int venm,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByEnumEmployeeReferenceTypeForComms(venm,
                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Looks up by lngWPKPensionFund. This parameter is an int even though its name carries the
        /// lng prefix, while the WFK company methods use a long.
        /// </summary>
        public bool GetRowsByWPKPensionFund(int vlngWPK,
                                            ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByWPKPensionFund(vlngWPK,
                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Removes every record the DAL matches on the company key, in one call. Nothing here
        /// counts, validates or confirms first. There is no transaction parameter, so the delete
        /// cannot be grouped with other work from this layer.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Bulk delete on the general ledger key through DeleteByFKGeneralLedger, with the same
        /// single-call behaviour as DeleteRowsByFKCompany.
        /// </summary>
        public bool DeleteRowsByFKGeneralLedger(int vintFK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByFKGeneralLedger(vintFK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Bulk delete on the beneficiary key through DeleteByFKBeneficiary; the key is passed on
        /// without any check.
        /// </summary>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByFKBeneficiary(vintFK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Bulk delete on the AE group key through DeleteByFKAEGroup.
        /// </summary>
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByFKAEGroup(vintFK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Bulk delete on the integer payment source key through DeleteByFKPaymentSource.
        /// </summary>
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByFKPaymentSource(vintFK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Bulk delete on the scheme setup submission key through
        /// DeleteByFKSchemeSetupSubmissionID.
        /// </summary>
        public bool DeleteRowsByFKSchemeSetupSubmissionID(int vintFK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByFKSchemeSetupSubmissionID(vintFK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Bulk delete on the WFK company key, taken as a long like the matching
        /// GetRowsByWFKCompany.
        /// </summary>
        public bool DeleteRowsByWFKCompany(long vlngWFK)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByWFKCompany(vlngWFK);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Fills the company auto-enrolment status view table for KPI figures through
        /// SelectRowsForFilterAndCount. It takes no filter object, unlike
        /// GetCompanyAutoEnrolmentStatusRows, which fills the same table type; the scope here is
        /// whatever the DAL query applies.
        /// </summary>
        public bool GetCompanyAutoEnrolmentRowsForKPIs(ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentForKPIs)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectRowsForFilterAndCount(ref rdtCompanyAutoEnrolmentForKPIs);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Fills the post-staging summary view table for KPI figures and takes no filter.
        /// GetAEPensionSummaryBySection further down fills the same table type from a filters
        /// object.
        /// </summary>
        public bool GetAEPostStagingRowsForKPIs(ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingForKPIs)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAEPostStagingRowsForFilterAndCount(ref rdtAEPostStagingForKPIs);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Passes the caller's clsDALPensionFundFilters straight to
        /// SelectCompanyAutoEnrolmentStatusRows. This layer neither checks the object for null nor
        /// fills in defaults, so the filter's contents alone decide which rows arrive.
        /// </summary>
        public bool GetCompanyAutoEnrolmentStatusRows(ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentStatus, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectCompanyAutoEnrolmentStatusRows(ref rdtCompanyAutoEnrolmentStatus, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Checklist view rows for the given filters. The same filters object type drives the
        /// status, settings summary, default pension and employee summary methods around it.
        /// </summary>
        public bool GetCompanyAutoEnrolmentChecklistRows(ref dstxCompanyAutoEnrolmentChecklist.vwCompanyAutoEnrolmentChecklistDataTable rdtCompanyAutoEnrolmentChecklist, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectCompanyAutoEnrolmentChecklistRows(ref rdtCompanyAutoEnrolmentChecklist, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Settings summary view rows for the given filters, through
        /// SelectCompanyAutoEnrolmentSettingsSummaryRows.
        /// </summary>
        public bool GetCompanyAutoEnrolmentSettingsSummaryRows(ref dstxCompanyAutoEnrolmentSettingsSummary.vwCompanyAutoEnrolmentSettingsSummaryDataTable rdtCompanyAutoEnrolmentSettingsSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectCompanyAutoEnrolmentSettingsSummaryRows(ref rdtCompanyAutoEnrolmentSettingsSummary, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Default pension summary view rows for the given filters. The DAL method called is
        /// SelectCompanyDefaultPensionSummaryRows, whose name differs from this method's.
        /// </summary>
        public bool GetCompanyDefaultPensionRows(ref dstxCompanyDefaultPensionSummary.vwCompanyDefaultPensionSummaryDataTable rdtCompanyDefaultPensionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectCompanyDefaultPensionSummaryRows(ref rdtCompanyDefaultPensionSummary, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }




        /// <summary>
        /// Employee activity view rows for the filters. GetCompanyAutoEnrolmentActivityByPayPeriod
        /// fills the same table type through a different DAL query.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentActivityRows(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectEmployeeAutoEnrolmentActivityRows(ref rdtEmployeeAutoEnrolmentActivity, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Employee summary view rows through SelectEmployeeAutoEnrolmentSummary. The next method
        /// fills the same table type through SelectEmployeeAutoEnrolmentSummaryByCompany.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentSummaryRows(ref dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectEmployeeAutoEnrolmentSummary(ref rdtEmployeeAutoEnrolmentSummary, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// By-company variant that fills the same employee summary table type as the method above;
        /// which rows differ is decided by the DAL query.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentSummaryByCompanyRows(ref dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable rdtEmployeeAutoEnrolmentSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectEmployeeAutoEnrolmentSummaryByCompany(ref rdtEmployeeAutoEnrolmentSummary, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Contribution summary view rows for the filters. It shares its table type with
        /// GetCompanyAutoEnrolmentContributionsByPayPeriod below.
        /// </summary>
        public bool GetEmployeeAutoEnrolmentContributionSummaryRows(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectEmployeeAutoEnrolmentContributionSummary(ref rdtEmployeeAutoEnrolmentContributionSummary, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pay-period contribution rows, returned in the employee contribution summary table type.
        /// </summary>
        public bool GetCompanyAutoEnrolmentContributionsByPayPeriod(ref dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable rdtEmployeeAutoEnrolmentContributionSummary, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectCompanyAutoEnrolmentContributionsByPayPeriod(ref rdtEmployeeAutoEnrolmentContributionSummary, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pay-period activity rows, returned in the employee activity table type.
        /// </summary>
        public bool GetCompanyAutoEnrolmentActivityByPayPeriod(ref dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable rdtEmployeeAutoEnrolmentActivity, clsDALPensionFundFilters objPensionFundFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectCompanyAutoEnrolmentActivityByPayPeriod(ref rdtEmployeeAutoEnrolmentActivity, objPensionFundFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }






        /// <summary>
        /// Records matching one acknowledgement ID. SetRowDefaults initialises that column to 0 on
        /// new rows.
        /// </summary>
        public bool GetRowsByAcknowledgementID(int vintAcknowledgementID,
                                                ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectByAcknowledgementID(vintAcknowledgementID,
                                                                                ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }


        /// <summary>
        /// Passes the scheme reference string unchanged. No trimming, case folding or null check
        /// happens here, so the matching rules are those of SelectBySchemeRef.
        /// </summary>
        public bool GetRowsBySchemeRef(string vstrSchemeRef,
                                                ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectBySchemeRef(vstrSchemeRef,
                                                                                ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Both filters are strings, including the payment source, which elsewhere in this class is
        /// an integer key. How that text is matched is settled in
        /// SelectBySchemeRefAndPaymentSource.
        /// </summary>
        public bool GetRowsBySchemeRefAndPaymentSource(string vstrSchemeRef,
                                                                string vstrPaymentSource,
                                                                ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectBySchemeRefAndPaymentSource(vstrSchemeRef,
                                                                                        vstrPaymentSource,
                                                                                        ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Forwards both ints, in order, to DeleteByCompanyAndPaymentStatus. The second value is
        /// named as a payment status enum value and reaches that DAL method unchanged, so callers
        /// pass the integer form of that value.
        /// </summary>
        public bool DeleteRowsByCompanyAndPaymentSource(int vlngPKCompany, int vintenmPaymentStatus)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.DeleteByCompanyAndPaymentStatus(vlngPKCompany, vintenmPaymentStatus);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The catch blocks here rethrow without clearing blnFunctionOk. For callers the effect is
        /// the same as elsewhere: an exception or the DAL's bool. IsPensionProviderInThisCompany at
        /// the end of the class gets its answer from this method.
        /// </summary>
        public bool GetPensionFundByBeneficiaryTypeDescriptionAndCompany(String vstrBeneficiaryTypeDescription, int lngPKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionFundByBeneficiaryTypeDescriptionAndCompany(vstrBeneficiaryTypeDescription, lngPKCompany, ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Records for one group reference string, passed unchanged to
        /// SelectPensionFundByNESTGroupReference.
        /// </summary>
        public bool GetPensionFundByNESTGroupReference(string vstrNestGroupReference, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionFundByNESTGroupReference(vstrNestGroupReference, ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Records matching a group string and a company key together, through
        /// SelectPensionFundByGroupAndCompany.
        /// </summary>
        public bool GetPensionFundByGroupAndCompany(string vstrNestGroup, int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionFundByGroupAndCompany(vstrNestGroup, vlngFKCompany, ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            return blnFunctionOk;
        }


        /// <summary>
        /// Fills the Papdis view table with rows chosen by the filters object, through
        /// SelectPapdisAllContributionsNotSubmittedThroughAPI. The Papdis methods down to
        /// GetPapdisPayPeriodContributionsNotSubmittedThroughAPI share this shape: the same
        /// clsPapdisFilters passed unchanged, the same table type filled, and only the DAL query
        /// differing.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisAllContributionsNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                // No flag is cleared in these Papdis catch blocks; the rethrown exception is the
                // only failure signal.
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Period-range form of the query above. Which filter fields hold the range is decided by
        /// the DAL.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPIByPeriodRange(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisAllContributionsNotSubmittedThroughAPIByPeriodRange(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The no-grouping form of the contributions query, filling the same table type.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPINoGrouping(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisAllContributionsNotSubmittedThroughAPINoGrouping(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The period-range and no-grouping forms combined into one DAL call.
        /// </summary>
        public bool GetPapdisAllContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisAllContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }
        /// <summary>
        /// Pre-staging assessment rows, in the Papdis table type.
        /// </summary>
        public bool GetPapdisPreStagingAssessment(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisPreStagingAssessment(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Full membership rows. The next method has its own DAL call for the by-scheme-reference
        /// form.
        /// </summary>
        public bool GetPapdisFullMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisFullMembership(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// There is no separate scheme reference parameter, so any scheme reference the DAL uses
        /// comes from the filters object.
        /// </summary>
        public bool GetPapdisFullMembershipBySchemeReference(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisFullMembershipBySchemeReference(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pay-period membership rows. The following method is its not-submitted-through-API
        /// counterpart.
        /// </summary>
        public bool GetPapdisPayPeriodMembership(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisPayPeriodMembership(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Membership rows for one pay period, chosen by
        /// SelectPapdisPayPeriodMembershipNotSubmittedThroughAPI.
        /// </summary>
        public bool GetPapdisPayPeriodMembershipNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisPayPeriodMembershipNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pay-period contribution rows. It is paired with the not-submitted variant below and with
        /// the success update after it.
        /// </summary>
        public bool GetPapdisPayPeriodContributions(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisPayPeriodContributions(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Contribution rows for one pay period, chosen by
        /// SelectPapdisPayPeriodContributionsNotSubmittedThroughAPI.
        /// </summary>
        public bool GetPapdisPayPeriodContributionsNotSubmittedThroughAPI(clsPapdisFilters vobjPapdisFilters, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPapdisPayPeriodContributionsNotSubmittedThroughAPI(vobjPapdisFilters, ref rdtPapdis);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The only write among the Papdis-filter methods. The filters object is its sole input, so
        /// its values alone set the scope of UpdatePensionSyncPayPeriodContributionsSuccess. There
        /// is no connection or transaction parameter, so the update cannot be grouped with other
        /// writes from this layer.
        /// </summary>
        public bool UpdatePensionSyncPayPeriodContributionSuccess(clsPapdisFilters vobjPapdisFilters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.UpdatePensionSyncPayPeriodContributionsSuccess(vobjPapdisFilters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;  
        }

        /// <summary>
        /// Fills the pension sync scope table through SelectCompanyPensionSyncScopeWhereRequired.
        /// The next method fills the same table type through a different DAL call.
        /// </summary>
        public bool GetCompanyPensionSyncScope(ref dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectCompanyPensionSyncScopeWhereRequired(ref rdtCompanyPensionSyncScope);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Fills the same pension sync scope table type as the method above, through
        /// SelectAllPensionSyncScopes.
        /// </summary>
        public bool GetAllPensionSyncScopes(ref dstxCompanyPensionSyncScope.vwSelectCompanyPensionSyncScopeWhereRequiredDataTable rdtCompanyPensionSyncScope)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAllPensionSyncScopes(ref rdtCompanyPensionSyncScope);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Enrol-worker rows for one employee, pay frequency key and period start and end dates.
        /// The dates are passed as given, so the caller decides the period, for instance with a
        /// pair produced by a GetPayReferencePeriod overload.
        /// </summary>
        public bool GetNESTEnrolWorkerByEmployee(int vlngFKEmployee, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNESTEnrolWorkerByEmployee(vlngFKEmployee, vlngFKLUPayFrequency, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTEnrolWorkers);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The same selection for a whole company instead of one employee.
        /// </summary>
        public bool GetNESTEnrolWorkersByCompany(int vlngFKCompany, int vlngFKLUPayFrequency, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxNESTEnrolWorkers.vwNESTEnrolWorkersDataTable rdtNESTEnrolWorkers)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNESTEnrolWorkersByCompany(vlngFKCompany, vlngFKLUPayFrequency, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTEnrolWorkers);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Contribution rows for a company, pay frequency key, payment source key and tax period
        /// number vlngTaxWM, all passed in that order.
        /// </summary>
        public bool GetNESTContributions(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, int vlngTaxWM, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNESTContributions(vlngFKCompany, vlngFKLUPayFrequency, vlngFKPaymentSource, vlngTaxWM, ref rdtNESTContributions);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Ceased-contribution variant. It identifies the period by start and end dates instead of
        /// a tax period number.
        /// </summary>
        public bool GetNESTContributionsCeased(int vlngFKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, DateTime vdtmPRPStart, DateTime vdtmPRPEnd, ref dstxSelectNESTContributions.spxSelectNESTContributionsDataTable rdtNESTContributions)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNESTContributionsCeased(vlngFKCompany, vlngFKLUPayFrequency, vlngFKPaymentSource, vdtmPRPStart, vdtmPRPEnd, ref rdtNESTContributions);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Post-staging summary rows chosen by the filters object, through
        /// SelectAEPostStagingSummaryBySection. The local is named for workplace pensions but is an
        /// ordinary clsDALPensionFund.
        /// </summary>
        public bool GetAEPensionSummaryBySection(clsDALPensionFundFilters vobjFilters, ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingSummaryDataTable)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALWorkplacePension = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALWorkplacePension.SelectAEPostStagingSummaryBySection(vobjFilters, ref rdtAEPostStagingSummaryDataTable);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Works out the start and end of the pay reference period for one pay period and writes
        /// them to the two ref dates. The frequency's description text picks the branch. A
        /// CalendarTax PRP basis takes the tax period dates from clsPay, a CalendarMonth PRP type
        /// counts back from vdtmPayDate, and any other type reads the company's week, two-week,
        /// four-week or month table for vlngTaxPeriod. vlngFKEmployee is used only when the
        /// frequency key cannot be resolved.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate,
                                                ref DateTime rdtmPayReferencePeriodStart,
                                                ref DateTime rdtmPayReferencePeriodEnd,
                                                int vlngFKLUPayFrequency,
                                                int vlngTaxPeriod,
                                                int vlngFKEmployee,
                                                int lngenmPRPDefinition,
                                                DraleRix.AutoEnrolment.Enums.PayPeriodPRPType venmPayPeriodPRPType,
                                                int vlngFKCompany)
        {
            // Starts false, unlike most methods in this class. An unrecognised description or a
            // failed company-table lookup therefore returns false, with the ref dates left as the
            // caller passed them.
            bool blnFunctionOk = false;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            clsPayHistory objPayHistory = new clsPayHistory();
            string strPayFrequency = "";

            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();

            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();

            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();

            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            int intTemp = 0;
            clsPay objPay = new clsPay();

            try
            {
                // The pay history fallback runs only when GetDescriptionFromPK reports failure and
                // has left the description empty. A successful lookup, or a failing one that still
                // wrote text, keeps that text. The fallback takes the first row
                // GetRowsByFKEmployee returns, in whatever order it returns them, and retries with
                // that row's frequency key.
                if (!objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                {
                    if (strPayFrequency == "")
                    {
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee,
                                                                ref dtPayHistory))
                        {
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                // Only the first row matters. Its lngFKPayFrequency replaces the
                                // parameter for the rest of the method, so the period dates follow
                                // that row's frequency rather than the key the caller passed.
                                dstPayHistory.tblPayHistoryRow rdrPayHistory = (dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];

                                vlngFKLUPayFrequency = rdrPayHistory.lngFKPayFrequency;

                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                                {
                                    // handle this
                                }
                            }
                        }
                    }
                }

                // A string switch compares exactly and case-sensitively, so the description must
                // match one of these literals. Anything else, including an empty string after
                // every lookup failed, skips all branches, and the method returns false.
                switch (strPayFrequency)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        {
                            // CalendarTax basis wins over the PRP type. The tax period dates come
                            // from clsPay.GetStartAndEndOfTaxPeriod, and success is reported once
                            // it returns. The CalendarMonth end override after the inner switch
                            // still applies afterwards.
                            if (lngenmPRPDefinition == (int)DraleRix.AutoEnrolment.Enums.PRPBasis.CalendarTax)
                            {
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod,
                                                                    strPayFrequency,
                                                                    ref rdtmPayReferencePeriodStart,
                                                                    ref rdtmPayReferencePeriodEnd);
                                blnFunctionOk = true;
                            }
                            else
                            {
                                switch (strPayFrequency)
                                {
                                    case "Weekly":
                                        {
                                            // Seven days ending on the pay date. AddDays(-6) gives
                                            // the first day, and the end is set to the pay date
                                            // after the inner switch. A pay date on day 20 gives
                                            // days 14 to 20.
                                            if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-6);
                                                blnFunctionOk = true;
                                            }
                                            else
                                            {
                                                // Other types read the company week row numbered
                                                // vlngTaxPeriod. The dates are taken from row 0 only
                                                // when the lookup returns true; otherwise the ref
                                                // dates stay unchanged and false is returned.
                                                blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                                                    vlngFKCompany,
                                                                                                                    vlngTaxPeriod);
                                                if (blnFunctionOk)
                                                {
                                                    // Both dates come straight from the stored company
                                                    // week, so the period is exactly that week as held
                                                    // for the company, whatever the pay date.
                                                    rdtmPayReferencePeriodStart = dtCompanyWeek[0].dtmWeekStartDate;
                                                    rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmWeekEndDate;
                                                }
                                            }
                                        }
                                        break;
                                    case "2-weekly":
                                        {
                                            // Rounds an odd period up to the next even number
                                            // before the two-week lookup: period 3 is looked up as
                                            // 4, and period 4 stays 4. The rounded value is used
                                            // only by the company table lookup; the CalendarMonth
                                            // branch does not read it.
                                            while (vlngTaxPeriod % 2 != 0)
                                            {
                                                vlngTaxPeriod++;
                                            }

                                            if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                                            {
                                                // Fourteen days ending on the pay date, so the start
                                                // is 13 days earlier: a pay date on day 28 gives a
                                                // start on day 15.
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-13);
                                                blnFunctionOk = true;
                                            }
                                            else
                                            {
                                                blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                                        vlngFKCompany,
                                                                                                                        vlngTaxPeriod);
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodStart = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                                    rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                                }
                                            }
                                        }
                                        break;
                                    case "4-weekly":
                                        {
                                            // Rounds up to a multiple of four: periods 5, 6 and 7
                                            // all become 8, and 8 stays 8. The loop therefore runs
                                            // at most three times.
                                            while (vlngTaxPeriod % 4 != 0)
                                            {
                                                vlngTaxPeriod++;
                                            }

                                            if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                                            {
                                                // Twenty-eight days ending on the pay date, counted
                                                // back 27 days: a pay date on day 28 starts on day
                                                // 1.
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-27);
                                                blnFunctionOk = true;
                                            }
                                            else
                                            {
                                                blnFunctionOk = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                                                                                            vlngFKCompany,
                                                                                                                            vlngTaxPeriod);
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodStart = dtCompanyFourWeek[0].dtmWeekStartDate;
                                                    rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmWeekEndDate;
                                                }
                                            }
                                        }
                                        break;
                                }
                            }

                            // This test sits after both the CalendarTax branch and the inner
                            // switch, so whenever the PRP type is CalendarMonth the end becomes
                            // the pay date. With a CalendarTax basis, the tax period start from
                            // clsPay is kept while its end is replaced by vdtmPayDate.
                            if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                            {
                                rdtmPayReferencePeriodEnd = vdtmPayDate;
                            }
                        }


                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        {
                            // Same precedence as the weekly group. CalendarTax takes the tax
                            // period dates, and neither the pay-date arithmetic nor the company
                            // month table is used.
                            if (lngenmPRPDefinition == (int)DraleRix.AutoEnrolment.Enums.PRPBasis.CalendarTax)
                            {
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod,
                                                                    strPayFrequency,
                                                                    ref rdtmPayReferencePeriodStart,
                                                                    ref rdtmPayReferencePeriodEnd);
                                blnFunctionOk = true;
                            }
                            else if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                            {
                                switch (strPayFrequency)
                                {
                                    case "Monthly":
                                        {
                                            // if the pay day is the last day of the month, we know that the start of the calendar month is the first day of that month.
                                            if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                // Example: a pay date on day 30 of a 30-day month
                                                // moves back 29 days to day 1, so the period is
                                                // exactly that calendar month.
                                                intTemp = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays((intTemp - 1) * -1);
                                            }
                                            else
                                            {
                                                // if the pay day is any other day, we know that the start of the calendar month is 1 month minus 1 day plus 1 day after the pay date.
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                                // AddMonths(-1) keeps the day number, clamped to the
                                                // earlier month's last day, and then one day is
                                                // added: a pay date on day 15 starts the period on
                                                // day 16 of the previous month. When the earlier
                                                // month is shorter, the result can land in the pay
                                                // month. For a pay date on day 30 of a 31-day month
                                                // following a 28-day month, the clamp gives day 28
                                                // and the added day gives day 1 of the pay date's
                                                // own month.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnFunctionOk = true;
                                        }
                                        break;
                                    case "Quarterly":
                                        {
                                            // if the pay day is the last day of the month, we know that the start of the calendar quarter is the first day of the month of the third month
                                            if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                intTemp = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays((intTemp - 1) * -1);
                                                // Day 1 of the pay month, then two months earlier,
                                                // so a last-day pay date covers its own month and
                                                // the two before it.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                            }
                                            else
                                            {
                                                // if the pay day is any other day, we know that the start of the calendar quarter is 3 months - minus 1 day plus 1 day after the pay date.
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                                // Three months back and one day on: a pay date on
                                                // day 10 starts the period on day 11 three months
                                                // earlier, with the same AddMonths clamping when
                                                // that month is shorter.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnFunctionOk = true;
                                        }
                                        break;

                                    case "Half-Yearly":
                                        {
                                            // if the pay day is the last day of the month, we know that the start of the half year is the first day of the month of the sixth month
                                            if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                            {
                                                intTemp = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays((intTemp - 1) * -1);
                                                // Five months before day 1 of the pay month, giving
                                                // six whole calendar months that end on the pay
                                                // date.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                            }
                                            else
                                            {
                                                // if the pay day is any other day, we know that the start of the half year is 6 months - minus 1 day plus 1 day after the pay date.
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnFunctionOk = true;
                                        }
                                        break;

                                    case "Annual":
                                        {
                                            // Annual has no last-day rule: it goes twelve months
                                            // back and one day on. A pay date on day 31 of a
                                            // 31-day month starts on day 1 of the next month a
                                            // year earlier. A pay date on the 29th day of a 29-day
                                            // month is clamped to day 28 a year earlier, then
                                            // moves to day 1 of the following month.
                                            rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            blnFunctionOk = true;
                                        }
                                        break;
                                }

                                // Only this branch ends the period on the pay date. The
                                // CalendarTax and company month branches keep the end they were
                                // given.
                                rdtmPayReferencePeriodEnd = vdtmPayDate;
                            }
                            else
                            {
                                // fetch PRP based on payframe
                                blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                                        vlngFKCompany,
                                                                                                        vlngTaxPeriod);
                                // Quarterly, half-yearly and annual pay also read the company
                                // month table here, with vlngTaxPeriod used as a month number
                                // without conversion. The dates change only when the lookup
                                // returns true.
                                if (blnFunctionOk)
                                {
                                    rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                }
                            }
                        }

                        break;
                }
            }

            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Like the pay-date overload above, but periods past the current tax year are mapped into
        /// the next one: above 52 for the weekly group and above 12 for the monthly group. For
        /// CalendarTax, the next year's period dates come from clsPay after converting the period
        /// number. For other bases, clsPay.GetStartAndEndOfPayPeriodMultiTaxYear supplies them.
        /// Starts true, so an unmatched description leaves the ref dates unchanged and still
        /// returns true.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate,
                                                ref DateTime rdtmPayReferencePeriodStart,
                                                ref DateTime rdtmPayReferencePeriodEnd,
                                                int vlngFKLUPayFrequency,
                                                int vlngTaxPeriod,
                                                int vlngFKEmployee,
                                                int lngenmPRPDefinition,
                                                DraleRix.AutoEnrolment.Enums.PayPeriodPRPType venmPayPeriodPRPType,
                                                int vlngFKCompany,
                                                bool blnMultitaxYear)
        {
            bool blnFunctionOk = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            clsPayHistory objPayHistory = new clsPayHistory();
            string strPayFrequency = "";

            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();

            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();

            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();

            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            int intTemp = 0;
            clsPay objPay = new clsPay();
            // These working dates start at the tax year start constant. On the CalendarTax
            // next-year paths they are rebuilt from that constant. On the other paths they go by
            // ref to clsPay.GetStartAndEndOfPayPeriodMultiTaxYear and are read back afterwards.
            DateTime dtmMain2ndTaxYearStart = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            DateTime dtmMain2ndTaxYearEnd = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            // Defaults to Monthly and changes only when a description lookup succeeds. It is read
            // only by GetTaxWMForNextYearFromPayslipDate on the CalendarTax next-year paths.
            DraleRix.Payroll.Enums.PayFrequency enmPayFrequency = DraleRix.Payroll.Enums.PayFrequency.Monthly;
            int intTW = 0;
            bool blnNextTaxYear = false;
            DateTime dtmMainPayDateStart = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            DateTime dtmMainPayDateEnd = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;

            try
            {
                // Here the description is always looked up and, on success, the enum for the same
                // key is fetched as well. The pay history fallback below then runs whenever the
                // description is still empty, whatever this lookup returned. The overload above,
                // by contrast, falls back only when the lookup reports failure.
                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                {

                    objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);
                }


                if (strPayFrequency == "")
                {
                    if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee,
                                                            ref dtPayHistory))
                    {
                        if (dtPayHistory.Rows.Count > 0)
                        {
                            dstPayHistory.tblPayHistoryRow rdrPayHistory = (dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];

                            // The first pay history row's frequency key replaces the parameter,
                            // and both the description and the enum are read again from it.
                            vlngFKLUPayFrequency = rdrPayHistory.lngFKPayFrequency;

                            if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                            {
                                objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);
                            }
                        }
                    }
                }

                switch (strPayFrequency)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        {
                            if (lngenmPRPDefinition == (int)DraleRix.AutoEnrolment.Enums.PRPBasis.CalendarTax)
                            {
                                // check how many weeks are in this tax year
                                if (vlngTaxPeriod > 52)
                                {
                                    // we are already in next tax year
                                    blnNextTaxYear = true;
                                    // Example for weekly: period 55 becomes 3 here and 2 after the
                                    // decrement below. The end date is then 6 + 2 × 7 = 20 days
                                    // after the next tax year start, which is the last day of the
                                    // third seven-day block counted from that start.
                                    vlngTaxPeriod -= 52;

                                    dtmMain2ndTaxYearStart = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
                                    // The next tax year start is the tax year start constant plus
                                    // one year. The end begins six days after it, the last day of
                                    // its first seven-day block.
                                    dtmMain2ndTaxYearStart = dtmMain2ndTaxYearStart.AddYears(1);
                                    dtmMain2ndTaxYearEnd = dtmMain2ndTaxYearStart.AddDays(6);

                                    // Turns the 1-based period into a count of blocks to add. Each
                                    // of the three cases below adds 7 days per block, so 2-weekly
                                    // and 4-weekly periods move the date by the same number of
                                    // days as weekly ones.
                                    vlngTaxPeriod--;
                                    switch (strPayFrequency)
                                    {
                                        case "Weekly":
                                            dtmMain2ndTaxYearEnd = dtmMain2ndTaxYearEnd.AddDays(vlngTaxPeriod * 7);
                                            break;
                                        case "2-weekly":
                                            dtmMain2ndTaxYearEnd = dtmMain2ndTaxYearEnd.AddDays(vlngTaxPeriod * 7);
                                            break;
                                        case "4-weekly":
                                            dtmMain2ndTaxYearEnd = dtmMain2ndTaxYearEnd.AddDays(vlngTaxPeriod * 7);
                                            break;
                                    }

                                    // clsPay turns that date back into a period number in the next
                                    // tax year, using the next year's start and the frequency
                                    // enum, and writes it to intTW.
                                    objPay.GetTaxWMForNextYearFromPayslipDate(dtmMain2ndTaxYearEnd,
                                                                                DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                                                enmPayFrequency,
                                                                                ref intTW);

                                    // 52 is added back and 1 taken off before clsPay computes the
                                    // dates with blnNextTaxYear set. If intTW comes back as 3,
                                    // period 54 is passed on.
                                    intTW += 52;
                                    intTW--;
                                    objPay.GetStartAndEndOfTaxPeriod(intTW,
                                                                        strPayFrequency,
                                                                        blnNextTaxYear,
                                                                        ref rdtmPayReferencePeriodStart,
                                                                        ref rdtmPayReferencePeriodEnd);
                                }
                                else
                                {
                                    // Periods up to 52 take the four-argument tax period call,
                                    // without the next-year flag.
                                    objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod,
                                                                        strPayFrequency,
                                                                        ref rdtmPayReferencePeriodStart,
                                                                        ref rdtmPayReferencePeriodEnd);
                                }
                            }
                            else
                            {
                                // the period falls in the next tax year
                                if (vlngTaxPeriod > 52)
                                {
                                    blnNextTaxYear = true;
                                }

                                // For other bases the period number is passed on unchanged, over
                                // 52 or not, together with the next-year flag. clsPay fills two
                                // pairs: company period dates and pay-date based dates. Its result
                                // is not read, so blnFunctionOk stays true on this path.
                                objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnNextTaxYear,
                                                                                vlngFKCompany, vlngTaxPeriod,
                                                                                strPayFrequency,
                                                                                ref dtmMain2ndTaxYearStart,
                                                                                ref dtmMain2ndTaxYearEnd,
                                                                                ref dtmMainPayDateStart,
                                                                                ref dtmMainPayDateEnd);

                                // CalendarMonth takes the pay-date pair; any other type takes the
                                // company period pair.
                                if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                                {
                                    rdtmPayReferencePeriodStart = dtmMainPayDateStart;
                                    rdtmPayReferencePeriodEnd = dtmMainPayDateEnd;
                                }
                                else
                                {
                                    rdtmPayReferencePeriodStart = dtmMain2ndTaxYearStart;
                                    rdtmPayReferencePeriodEnd = dtmMain2ndTaxYearEnd;
                                }
                            }
                        }
                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":
                        {
                            if (lngenmPRPDefinition == (int)DraleRix.AutoEnrolment.Enums.PRPBasis.CalendarTax)
                            {
                                if (vlngTaxPeriod > 12)
                                {
                                    // we are already in next tax year
                                    blnNextTaxYear = true;
                                    // Example: period 14 becomes 2 here and 1 after the decrement,
                                    // so the date passed on is two months after the next tax year
                                    // start.
                                    vlngTaxPeriod -= 12;

                                    dtmMain2ndTaxYearStart = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
                                    dtmMain2ndTaxYearStart = dtmMain2ndTaxYearStart.AddYears(1);
                                    // One month after the next tax year start, the end of its
                                    // first monthly period, before the remaining months are added.
                                    dtmMain2ndTaxYearEnd = dtmMain2ndTaxYearStart.AddMonths(1);

                                    vlngTaxPeriod--;
                                    dtmMain2ndTaxYearEnd = dtmMain2ndTaxYearEnd.AddMonths(vlngTaxPeriod);

                                    objPay.GetTaxWMForNextYearFromPayslipDate(dtmMain2ndTaxYearEnd,
                                                                                DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                                                enmPayFrequency,
                                                                                ref intTW);

                                    // As in the weekly group, 12 is added back and 1 taken off: an
                                    // intTW of 2 is passed on as 13.
                                    intTW += 12;
                                    intTW--;
                                    objPay.GetStartAndEndOfTaxPeriod(intTW,
                                                                        strPayFrequency,
                                                                        blnNextTaxYear,
                                                                        ref rdtmPayReferencePeriodStart,
                                                                        ref rdtmPayReferencePeriodEnd);
                                }
                                else
                                {
                                    // Periods up to 12 take the four-argument tax period call,
                                    // without the next-year flag.
                                    objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod,
                                                                        strPayFrequency,
                                                                        ref rdtmPayReferencePeriodStart,
                                                                        ref rdtmPayReferencePeriodEnd);
                                }
                            }
                            else if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                            {
                                // the period falls in the next tax year
                                if (vlngTaxPeriod > 12)
                                {
                                    blnNextTaxYear = true;

                                    // Past month 12, the pay-date arithmetic is not used; clsPay
                                    // supplies the pay-date pair for the next tax year directly.
                                    objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnNextTaxYear, vlngFKCompany, vlngTaxPeriod,
                                                                                                strPayFrequency,
                                                                                                ref dtmMain2ndTaxYearStart,
                                                                                                ref dtmMain2ndTaxYearEnd,
                                                                                                ref dtmMainPayDateStart,
                                                                                                ref dtmMainPayDateEnd);

                                    rdtmPayReferencePeriodStart = dtmMainPayDateStart;
                                    rdtmPayReferencePeriodEnd = dtmMainPayDateEnd;
                                }
                                else
                                {
                                    // Within the tax year, the period is counted back from
                                    // vdtmPayDate exactly as in the overload above. No case sets
                                    // blnFunctionOk, because it already starts true.
                                    switch (strPayFrequency)
                                    {
                                        case "Monthly":
                                            {
                                                // if the pay day is the last day of the month, we know that the start of the calendar month is the first day of that month.
                                                if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                                {
                                                    intTemp = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays((intTemp - 1) * -1);
                                                }
                                                else
                                                {
                                                    // if the pay day is any other day, we know that the start of the calendar month is 1 month minus 1 day plus 1 day after the pay date.
                                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                                }
                                            }
                                            break;
                                        case "Quarterly":
                                            {
                                                // if the pay day is the last day of the month, we know that the start of the calendar quarter is the first day of the month of the third month
                                                if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                                {
                                                    intTemp = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays((intTemp - 1) * -1);
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                                }
                                                else
                                                {
                                                    // if the pay day is any other day, we know that the start of the calendar quarter is 3 months - minus 1 day plus 1 day after the pay date.
                                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                                }
                                            }
                                            break;

                                        case "Half-Yearly":
                                            {
                                                // if the pay day is the last day of the month, we know that the start of the half year is the first day of the month of the sixth month
                                                if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                                {
                                                    intTemp = System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays((intTemp - 1) * -1);
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                                }
                                                else
                                                {
                                                    // if the pay day is any other day, we know that the start of the half year is 6 months - minus 1 day plus 1 day after the pay date.
                                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                                }
                                            }
                                            break;

                                        case "Annual":
                                            {
                                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            break;
                                    }

                                    rdtmPayReferencePeriodEnd = vdtmPayDate;
                                }
                            }
                            else
                            {
                                // the period falls in the next tax year
                                if (vlngTaxPeriod > 12)
                                {
                                    blnNextTaxYear = true;

                                    // Non-CalendarMonth types past month 12 take the company
                                    // period pair from clsPay. The company month table is read
                                    // only for periods up to 12.
                                    objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnNextTaxYear, vlngFKCompany, vlngTaxPeriod,
                                                                                                strPayFrequency,
                                                                                                ref dtmMain2ndTaxYearStart,
                                                                                                ref dtmMain2ndTaxYearEnd,
                                                                                                ref dtmMainPayDateStart,
                                                                                                ref dtmMainPayDateEnd);

                                    rdtmPayReferencePeriodStart = dtmMain2ndTaxYearStart;
                                    rdtmPayReferencePeriodEnd = dtmMain2ndTaxYearEnd;
                                }
                                else
                                {
                                    // fetch PRP based on payframe
                                    blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                                            vlngFKCompany,
                                                                                                            vlngTaxPeriod);
                                    // This is the only lookup in this overload whose result
                                    // becomes the return value. A company month the table does not
                                    // hold returns false, with the dates unchanged.
                                    if (blnFunctionOk)
                                    {
                                        rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                        rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                    }
                                }
                            }
                        }

                        break;
                }
            }

            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Moves a PRP start forward so it is not earlier than the later of the join and staging
        /// dates, and leaves it alone if it is already later. A start equal to or before the
        /// default date constant counts as unset and is never moved. Example: staging on day 10,
        /// joining on day 20 and a start of day 15 gives day 20. With joining on day 5 instead, the
        /// start stays at day 15, since 15 is not before staging day 10. Equal join and staging
        /// dates take the staging branch, with the same result.
        /// </summary>
        public bool CheckPostponementStartDateNotBeforeStagingOrJoinDate(DateTime vdtmStagingDate,
                                                                            DateTime vdtmJoinDate,
                                                                            ref DateTime rdtmPRPStart)
        {
            bool blnFunctionOk = true;
            try
            {
                if (rdtmPRPStart > DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    if (vdtmJoinDate > vdtmStagingDate)
                    {
                        if (rdtmPRPStart < vdtmJoinDate)
                        {
                            // Join date later than staging: the join date is the floor.
                            rdtmPRPStart = vdtmJoinDate;
                        }
                    }
                    else
                    {
                        if (rdtmPRPStart < vdtmStagingDate)
                        {
                            // Staging date on or after the join date: the staging date is the
                            // floor.
                            rdtmPRPStart = vdtmStagingDate;
                        }
                    }
                }
            }

            catch (System.Exception Ex)
            {
                // Only System.Exception is caught, because the method makes no database call; the
                // flag is cleared and the exception rethrown.
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Letters view rows through SelectAllAutoEnrolmentLettersWhereRequired with no arguments.
        /// The overload further down calls the same-named DAL method with a string of company keys.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequired(ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequired(ref rdtAutoEnrolmentLetters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The same letters selection, limited to one section key through its own DAL method.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredBySection(int vintFKSection,ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequiredBySection(vintFKSection, ref rdtAutoEnrolmentLetters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }


        /// <summary>
        /// Overload taking company keys as one string, handed unchanged to the DAL; its format is
        /// whatever that DAL overload expects. GetAutoEnrolmentLettersWhereRequiredByCompanies
        /// takes the same kind of string but calls a separately named DAL method.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequired(string vstrPKCompanies, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequired(vstrPKCompanies, ref rdtAutoEnrolmentLetters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The submission status enum is cast to int here, so callers work with the enum type while
        /// the DAL receives its integer value.
        /// </summary>
        public bool GetAEWorkersAndContributionsByCompanyAndSubmissionStatus(int vlngCompany, DraleRix.Payroll.Enums.SubmissionStatus vlngSubmissionStatus, ref dstxAEWorkersAndContributions.vwAEWorkersAndContributionsDataTable rdtAEWorkersAndContributions)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAEWorkersAndContributionsByCompanyAndSubmissionStatus(vlngCompany, (int)vlngSubmissionStatus, ref rdtAEWorkersAndContributions);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pension fund records for one company as selected for pension sync, returned in the
        /// ordinary pension fund table type.
        /// </summary>
        public bool GetRowsByCompanyForPensionSync(int vlngPKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionFundByCompanyForPensionSync(vlngPKCompany, ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Postponement letter rows for one company.
        /// </summary>
        public bool GetAllPostponementLettersByCompany(int vlngPKCompany, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPostponementLettersByCompany(vlngPKCompany, ref rdtPostponementLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Auto-enrolment letter rows for one company. They go into the AutoEnrolmentLetter view
        /// table, a different type from the AutoEnrolmentLetters table used by the where-required
        /// and history methods.
        /// </summary>
        public bool GetAllAutoEnrolmentLettersByCompany(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentLettersByCompany(vlngPKCompany, ref rdtAutoEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Auto-enrolment insert rows for one company.
        /// </summary>
        public bool GetAllAutoEnrolmentInsertsByCompany(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentInsertsByCompany(vlngPKCompany, ref rdtAutoEnrolmentInsert);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Rows for one employee, returned in the AutoEnrolmentLetters view table.
        /// </summary>
        public bool GetAllAutoEnrolmentLettersAndInsertsByEmployee(int vlngPKEmployee, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAllAutoEnrolmentLettersAndInsertsByEmployee(vlngPKEmployee, ref rdtAutoEnrolmentLetters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }


        /// <summary>
        /// Insert rows for one company, through the where-required DAL query.
        /// </summary>
        public bool GetAutoEnrolmentInsertsByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentInsertsByCompanyWhereRequired(vlngPKCompany, ref rdtAutoEnrolmentInsert);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Non-enrolment letter rows for one company.
        /// </summary>
        public bool GetAllNonEnrolmentLettersByCompany(int vlngPKCompany, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNonEnrolmentLettersByCompany(vlngPKCompany, ref rdtNonEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The pay period is identified by company key, period number and pay frequency key, passed
        /// to the DAL in that order. The insert, non-enrolment and postponement ByPayPeriod methods
        /// below use the same order.
        /// </summary>
        public bool GetAutoEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtAutoEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Letter rows for one company, through the where-required query.
        /// </summary>
        public bool GetAutoEnrolmentLettersByCompanyWhereRequired(int vlngPKCompany, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentLettersByCompanyWhereRequired(vlngPKCompany, ref rdtAutoEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        public bool GetAutoEnrolmentInsertsByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentInsertsByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtAutoEnrolmentInsert);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        public bool GetNonEnrolmentLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNonEnrolmentLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtNonEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        public bool GetPostponementLettersByPayPeriod(int vlngPKCompany, int vlngPayWM, int vlngFKLUPayFrequency, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPostponementLettersByPayPeriod(vlngPKCompany, vlngPayWM, vlngFKLUPayFrequency, ref rdtPostponementLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Company keys as one string, passed unchanged to
        /// SelectAllAutoEnrolmentLettersWhereRequiredByCompanies.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredByCompanies(string vstrPKCompanies, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequiredByCompanies(vstrPKCompanies, ref rdtAutoEnrolmentLetters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Takes company key, pay frequency key and period number, in that order, and passes them
        /// to the DAL in the same order. The ByPayPeriod methods above take the period number
        /// before the frequency key, so callers must follow each signature rather than copy
        /// arguments between them.
        /// </summary>
        public bool GetAutoEnrolmentLettersWhereRequiredByCompaniesByPeriod(int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetters)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAllAutoEnrolmentLettersWhereRequiredByCompanyAndPeriod(vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtAutoEnrolmentLetters);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }
        
        /// <summary>
        /// Letter rows for a single auto-enrol history key.
        /// </summary>
        public bool GetAutoEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtAutoEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }
        /// <summary>
        /// Several history keys as one string, passed unchanged to the DAL.
        /// </summary>
        public bool GetAutoEnrolmentLetterByAutoEnrolHistoryPKs(string vstrAutoEnrolHistoryPKs, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAutoEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentLetterByAutoEnrolHistoryPKs(vstrAutoEnrolHistoryPKs, ref rdtAutoEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }
        /// <summary>
        /// Insert rows for one history key.
        /// </summary>
        public bool GetAutoEnrolmentInsertByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentInsertByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtAutoEnrolmentInsert);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Postponement letter rows for one history key.
        /// </summary>
        public bool GetPostponementLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPostponementLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtPostponementLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Non-enrolment letter rows for one history key.
        /// </summary>
        public bool GetNonEnrolmentLetterByAutoEnrolHistory(int vlngPKAutoEnrolHistory, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNonEnrolmentLetterByAutoEnrolHistory(vlngPKAutoEnrolHistory, ref rdtNonEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// vlngEmployeePKs is a string despite its lng prefix, and it reaches
        /// SelectAutoEnrolmentLetterByEmployee unchanged. The three methods after this one take the
        /// same string.
        /// </summary>
        public bool GetAutoEnrolmentLetterByEmployee(string vlngEmployeePKs, ref dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable rdtAutoEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentLetterByEmployee(vlngEmployeePKs, ref rdtAutoEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        public bool GetAutoEnrolmentInsertByEmployee(string vlngEmployeePKs, ref dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable rdtAutoEnrolmentInsert)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectAutoEnrolmentInsertByEmployee(vlngEmployeePKs, ref rdtAutoEnrolmentInsert);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        public bool GetNonEnrolmentLetterByEmployee(string vlngEmployeePKs, ref dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable rdtNonEnrolmentLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectNonEnrolmentLetterByEmployee(vlngEmployeePKs, ref rdtNonEnrolmentLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        public bool GetPostponementLetterByEmployee(string vlngEmployeePKs, ref dstxPostponementLetter.vwPostponementLetterDataTable rdtPostponementLetter)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPostponementLetterByEmployee(vlngEmployeePKs, ref rdtPostponementLetter);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pension fund records for one company, through SelectPensionFundsAEForCompany.
        /// </summary>
        public bool GetPensionFundsAEByCompany(int vlngFKCompany, ref dstPensionFund.tblPensionFundDataTable rdtPensionFund)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionFundsAEForCompany(vlngFKCompany, ref rdtPensionFund);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Export rows for one pension fund and one pay period, identified by frequency key and
        /// period number. The export methods below come in pairs: one by pension fund key, the
        /// other by beneficiary type and company together.
        /// </summary>
        public bool GetPensionExportAllEmployeesByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportAllEmployeesByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Counterpart by beneficiary type and company, with the same frequency key and period
        /// number.
        /// </summary>
        public bool GetPensionExportAllEmployeesByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportAllEmployeesByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Contribution export for one pension fund and pay period.
        /// </summary>
        public bool GetPensionExportAllContributionsByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportAllContributionsByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Contribution export by beneficiary type and company.
        /// </summary>
        public bool GetPensionExportAllContributionsByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngPayWM, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportAllContributionsByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, vlngPayWM, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// New-member export for one pension fund, bounded by PRP start and end dates instead of a
        /// period number; the dates are passed as given.
        /// </summary>
        public bool GetPensionExportAllNewMembersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportAllNewMembersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Counterpart by beneficiary type and company, calling
        /// SelectPensionExportAllNewMembersByPensionFundByBeneficiaryTypeAndCompany.
        /// </summary>
        public bool GetPensionExportAllNewMembersByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportAllNewMembersByPensionFundByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Joiner export for one pension fund within the given PRP dates.
        /// </summary>
        public bool GetPensionExportJoinersByPensionFund(int vlngFKPensionFund, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportJoinersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Joiner export by beneficiary type and company.
        /// </summary>
        public bool GetPensionExportJoinersByBeneficiaryTypeAndCompany(int vlngPKBeneficiaryType, int vlngPKCompany, int vlngFKLUPayFrequency, DateTime dtmPRPStart, DateTime dtmPRPEnd, ref dstxPensionExport.vwPensionExportDataTable rdtPensionExport)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionExportJoinersByBeneficiaryTypeAndCompany(vlngPKBeneficiaryType, vlngPKCompany, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref rdtPensionExport);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Returns the three auto-enrolment thresholds for one pay frequency from the PAYE library.
        /// The tax year is the year of the tax year start, 2016. NotSet gives zeros.
        /// Any frequency value not listed leaves the ref values as the caller passed them.
        /// </summary>
        public bool GetPensionQELimitsByPayFrequency(DraleRix.Payroll.Enums.PayFrequency vlngenmPayFrequency, ref double rdblAutoEnroleUET, ref double rdblAutoEnroleTrigger, ref double rdblPensionQualEarnLET)
        {
            bool blnFunctionOk = true;

            try
            {
                // A new library object is created per call and given its licence PIN and tax year
                // before Pension() runs. The threshold properties are read only after that call,
                // so any new frequency case belongs in the switch after this set-up.
                QPAYE1617.PAYEX MyPAYE = new QPAYE1617.PAYEX();
                MyPAYE.PIN = "YOUR_PAYE_LICENCE_PIN";
                // The year part of the tax year start constant, cast to short. DateTime years
                // never exceed 9999, so the cast cannot overflow.
                MyPAYE.TaxYear = (short)DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.Year;
                MyPAYE.Pension();

                // Each case copies three properties for its frequency into UET, trigger and LET,
                // in that order. Fortnightly reads the 2Weekly set, Quadraweekly the 4Weekly set
                // and BiAnnual the Biannually set.
                switch (vlngenmPayFrequency)
                {
                    
                    case DraleRix.Payroll.Enums.PayFrequency.Fortnightly:
                        rdblAutoEnroleUET = MyPAYE.WorkplacePensionQualEarnUET2Weekly;
                        rdblAutoEnroleTrigger = MyPAYE.WorkplacePensionAutoEnroleTrigger2Weekly;
                        rdblPensionQualEarnLET = MyPAYE.WorkplacePensionQualEarnLET2Weekly;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Quadraweekly:
                        rdblAutoEnroleUET = MyPAYE.WorkplacePensionQualEarnUET4Weekly;
                        rdblAutoEnroleTrigger = MyPAYE.WorkplacePensionAutoEnroleTrigger4Weekly;
                        rdblPensionQualEarnLET = MyPAYE.WorkplacePensionQualEarnLET4Weekly;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Annual:
                        rdblAutoEnroleUET = MyPAYE.WorkplacePensionQualEarnUETAnnually;
                        rdblAutoEnroleTrigger = MyPAYE.WorkplacePensionAutoEnroleTriggerAnnually;
                        rdblPensionQualEarnLET = MyPAYE.WorkplacePensionQualEarnLETAnnually;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.BiAnnual:
                        rdblAutoEnroleUET = MyPAYE.WorkplacePensionQualEarnUETBiannually;
                        rdblAutoEnroleTrigger = MyPAYE.WorkplacePensionAutoEnroleTriggerBiannually;
                        rdblPensionQualEarnLET = MyPAYE.WorkplacePensionQualEarnLETBiannually;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Monthly:
                        rdblAutoEnroleUET = MyPAYE.WorkplacePensionQualEarnUETMonthly;
                        rdblAutoEnroleTrigger = MyPAYE.WorkplacePensionAutoEnroleTriggerMonthly;
                        rdblPensionQualEarnLET = MyPAYE.WorkplacePensionQualEarnLETMonthly;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.NotSet:
                        rdblAutoEnroleUET = 00.00;
                        rdblAutoEnroleTrigger = 00.00;
                        rdblPensionQualEarnLET = 00.00;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Quarterly:
                        rdblAutoEnroleUET = MyPAYE.WorkplacePensionQualEarnUETQuarterly;
                        rdblAutoEnroleTrigger = MyPAYE.WorkplacePensionAutoEnroleTriggerQuarterly;
                        rdblPensionQualEarnLET = MyPAYE.WorkplacePensionQualEarnLETQuarterly;
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                        rdblAutoEnroleUET = MyPAYE.WorkplacePensionQualEarnUETWeekly;
                        rdblAutoEnroleTrigger = MyPAYE.WorkplacePensionAutoEnroleTriggerWeekly;
                        rdblPensionQualEarnLET = MyPAYE.WorkplacePensionQualEarnLETWeekly;
                        break;
                }

            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Reads the company's own period row for one period number and returns its start and end.
        /// Only the Weekly, 2-weekly, 4-weekly and Monthly descriptions are handled; any other text
        /// leaves both dates unchanged and returns true. Row 0 is read straight after each lookup
        /// without checking its result, so the company table must hold a row for the requested
        /// period.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnFunctionOk = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                            vintPKCompany,
                                                                                            vintPeriodNumber);
                        dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        break;
                    case "2-weekly":
                        blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                    vintPKCompany,
                                                                                                    vintPeriodNumber);
                        dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        break;
                    case "4-weekly":
                        blnFunctionOk = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                                                                    vintPKCompany,
                                                                                                    vintPeriodNumber);
                        dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        break;
                    case "Monthly":
                        blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                            vintPKCompany,
                                                                                            vintPeriodNumber);
                        dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                        dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Same lookups as the overload above, plus the period's pay date and a payslip window
        /// start counted back from it: 6 days for weekly, 13 for 2-weekly, 27 for 4-weekly. For
        /// Monthly, the start is the pay date minus one day fewer than its month's length. That is
        /// day 1 only when the pay date is the month's last day: a pay date on day 25 of a 31-day
        /// month that follows a 31-day month gives day 26 of that previous month.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime dtmPayslipDate)
        {
            bool blnFunctionOk = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            int intDaysInMonth = 0;
            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                            vintPKCompany,
                                                                                            vintPeriodNumber);
                        dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        // The pay date is read from the same row as the period dates, so all three
                        // describe the same company week.
                        dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays(-6);
                        break;
                    case "2-weekly":
                        blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                    vintPKCompany,
                                                                                                    vintPeriodNumber);
                        dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays(-13);
                        break;
                    case "4-weekly":
                        blnFunctionOk = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                                                                    vintPKCompany,
                                                                                                    vintPeriodNumber);
                        dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays(-27);
                        break;
                    case "Monthly":
                        blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                            vintPKCompany,
                                                                                            vintPeriodNumber);
                        dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                        dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;

                        // Uses the length of the pay date's own month, not of the month before it.
                        intDaysInMonth = DateTime.DaysInMonth(dtmPayslipDate.Year, dtmPayslipDate.Month);
                        rdtmPayslipDateStart = dtmPayslipDate.AddDays((intDaysInMonth - 1) * -1);
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Variant that returns start, end and pay date, without the payslip window start.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime dtmPayslipDate)
        {
            bool blnFunctionOk = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                            vintPKCompany,
                                                                                            vintPeriodNumber);
                        dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                        break;
                    case "2-weekly":
                        blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                    vintPKCompany,
                                                                                                    vintPeriodNumber);
                        dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                        break;
                    case "4-weekly":
                        blnFunctionOk = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                                                                    vintPKCompany,
                                                                                                    vintPeriodNumber);
                        dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                        dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                        break;
                    case "Monthly":
                        blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                            vintPKCompany,
                                                                                            vintPeriodNumber);
                        dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                        dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// For periods in the next tax year, it reads a fixed base row from the company table: week
        /// number 53, two-week 54, four-week 56 or month 12. It then moves that row's dates forward
        /// by however many periods the request lies beyond the base: 7 days per step for the three
        /// weekly frequencies, one month per step for Monthly. Otherwise the request goes to the
        /// seven-date GetStartAndEndOfPayPeriod overload.
        /// </summary>
        public bool GetStartAndEndOfPayPeriodMultiTaxYear(bool blnNextTaxYear, int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime rdtmStartDate, ref DateTime rdtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime rdtmPayslipDate)
        {
            bool blnFunctionOk = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            int intDaysInMonth = 0;
            int intTemp = 0;
            try
            {
                // An unmatched description inside this branch leaves all four ref dates unchanged
                // and returns true.
                if (blnNextTaxYear)
                {
                    switch (strPayFrequency)
                    {
                        case "Weekly":
                            {
                                if (blnNextTaxYear)
                                {
                                    // Example: period 55 reads week 53 and, being 2 above it,
                                    // moves start, end and pay date on by 14 days. A period of 53
                                    // or less keeps the base row's dates.
                                    blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                                    vintPKCompany,
                                                                                                    53);
                                }
                                else
                                {
                                    blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                                        vintPKCompany,
                                                                                                        vintPeriodNumber);
                                }

                                rdtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;

                                if (vintPeriodNumber > 53)
                                {
                                    intTemp = vintPeriodNumber - 53;
                                    rdtmStartDate = rdtmStartDate.AddDays(intTemp * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intTemp * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intTemp * 7);
                                }
                                // The payslip window start is taken after the shift, so it follows
                                // the moved pay date.
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-6);
                                break;
                            }
                        case "2-weekly":
                            {
                                if (blnNextTaxYear)
                                {
                                    blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                    vintPKCompany,
                                                                                                    54);
                                }
                                else
                                {
                                    blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                        vintPKCompany,
                                                                                                        vintPeriodNumber);
                                }

                                rdtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                                if (vintPeriodNumber > 54)
                                {
                                    // Example: period 56 is 2 above 54, so the dates move 14 days.
                                    intTemp = vintPeriodNumber - 54;
                                    rdtmStartDate = rdtmStartDate.AddDays(intTemp * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intTemp * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intTemp * 7);
                                }
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-13);
                                break;
                            }
                        case "4-weekly":
                            {
                                if (blnNextTaxYear)
                                {
                                    blnFunctionOk = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                                                                    vintPKCompany,
                                                                                                    56);
                                }
                                else
                                {
                                    blnFunctionOk = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                                                                        vintPKCompany,
                                                                                                        vintPeriodNumber);
                                    
                                }

                                rdtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                                if (vintPeriodNumber > 56)
                                {
                                    // Example: period 58 is 2 above 56 and moves the dates 14
                                    // days, the same 7 days per step as weekly.
                                    intTemp = vintPeriodNumber - 56;
                                    rdtmStartDate = rdtmStartDate.AddDays(intTemp * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intTemp * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intTemp * 7);
                                }
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-27);
                                break;
                            }
                        case "Monthly":
                            {
                                if (blnNextTaxYear)
                                {
                                    blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                                        vintPKCompany,
                                                                                                        12);
                                }
                                else
                                {
                                    blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                                        vintPKCompany,
                                                                                                        vintPeriodNumber);
                                    
                                }

                                rdtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                                rdtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                                rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                                if (vintPeriodNumber > 12)
                                {
                                    // Example: period 14 moves the month-12 dates on by two
                                    // months. AddMonths keeps the day number, clamped to the
                                    // target month's last day when that month is shorter.
                                    intTemp = vintPeriodNumber - 12;
                                    rdtmStartDate = rdtmStartDate.AddMonths(intTemp);
                                    rdtmEndDate = rdtmEndDate.AddMonths(intTemp);
                                    rdtmPayslipDate = rdtmPayslipDate.AddMonths(intTemp);
                                }

                                // Computed from the shifted pay date's own month, as in the
                                // seven-date overload.
                                intDaysInMonth = DateTime.DaysInMonth(rdtmPayslipDate.Year, rdtmPayslipDate.Month);
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays((intDaysInMonth - 1) * -1);
                                break;
                            }
                    }
                }
                else
                {
                    // The delegated call's result is not read, so this path returns true unless it
                    // throws. That overload's need for an existing company row applies here too.
                    GetStartAndEndOfPayPeriod(vintPKCompany,
                                                vintPeriodNumber,
                                                strPayFrequency,
                                                ref rdtmStartDate,
                                                ref rdtmEndDate,
                                                ref rdtmPayslipDateStart,
                                                ref rdtmPayslipDate);
                }
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        //This function does not provide tax year forwarding
        public bool GetPayReferencePeriod(ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, DraleRix.AutoEnrolment.Enums.PayPeriodPRPType venmPayPeriodPRPType, int vlngFKCompany)
        {
            // Derives the pay reference period from the company period tables alone, with no pay
            // date parameter. For a CalendarMonth type, the end is the stored pay date of the
            // company period row and the start is counted back from it. Other types take the row's
            // own start and end. Starts false, so an unmatched description returns false with the
            // dates unchanged.
            bool blnFunctionOk = false;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            clsPayHistory objPayHistory = new clsPayHistory();
            string strPayFrequency = "";

            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();

            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();

            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();

            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            int intTemp = 0;
            clsPay objPay = new clsPay();

            try
            {
                if (!objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                {
                    if (strPayFrequency == "")
                    {
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee,
                                                                ref dtPayHistory))
                        {
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                // As in the first overload, the first pay history row supplies the
                                // frequency key when no description could be found for the key
                                // given.
                                dstPayHistory.tblPayHistoryRow rdrPayHistory = (dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];

                                vlngFKLUPayFrequency = rdrPayHistory.lngFKPayFrequency;

                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                                {
                                    // handle this
                                }
                            }
                        }
                    }
                }

                switch (strPayFrequency)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        {
                            if (lngenmPRPDefinition == (int)DraleRix.AutoEnrolment.Enums.PRPBasis.CalendarTax)
                            {
                                // CalendarTax again ignores the PRP type. Unlike the first
                                // overload, no pay-date override of the end follows.
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod,
                                                                    strPayFrequency,
                                                                    ref rdtmPayReferencePeriodStart,
                                                                    ref rdtmPayReferencePeriodEnd);
                                blnFunctionOk = true;
                            }
                            else
                            {
                                switch (strPayFrequency)
                                {
                                    case "Weekly":
                                        {
                                            if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                                            {
                                                // Seven days ending on the company week's stored pay
                                                // date: a pay date on day 20 gives days 14 to 20.
                                                blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                                                    vlngFKCompany,
                                                                                                                    vlngTaxPeriod);
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmPayDate;
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-6);
                                                }
                                            }
                                            else
                                            {
                                                blnFunctionOk = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                                                                                    vlngFKCompany,
                                                                                                                    vlngTaxPeriod);
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodStart = dtCompanyWeek[0].dtmWeekStartDate;
                                                    rdtmPayReferencePeriodEnd = dtCompanyWeek[0].dtmWeekEndDate;
                                                }
                                            }
                                        }
                                        break;
                                    case "2-weekly":
                                        {
                                            if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                                            {
                                                // Fourteen days ending on the two-week row's pay
                                                // date. vlngTaxPeriod goes to the lookup as given,
                                                // with no rounding to an even number as in the first
                                                // overload.
                                                blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                                        vlngFKCompany,
                                                                                                                        vlngTaxPeriod);
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmPayDate;
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-13);
                                                }
                                            }
                                            else
                                            {
                                                blnFunctionOk = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                                                                                        vlngFKCompany,
                                                                                                                        vlngTaxPeriod);
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodStart = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                                    rdtmPayReferencePeriodEnd = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                                }
                                            }
                                        }
                                        break;
                                    case "4-weekly":
                                        {
                                            // The four-week row is fetched once, before the type
                                            // test, and both branches use it only when the lookup
                                            // returned true. The period number is not rounded to a
                                            // multiple of four here.
                                            blnFunctionOk = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                                                                                        vlngFKCompany,
                                                                                                                        vlngTaxPeriod);


                                            if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                                            {
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmPayDate;
                                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays(-27);
                                                }
                                            }
                                            else
                                            {
                                                if (blnFunctionOk)
                                                {
                                                    rdtmPayReferencePeriodStart = dtCompanyFourWeek[0].dtmWeekStartDate;
                                                    rdtmPayReferencePeriodEnd = dtCompanyFourWeek[0].dtmWeekEndDate;
                                                }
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
                        {
                            if (lngenmPRPDefinition == (int)DraleRix.AutoEnrolment.Enums.PRPBasis.CalendarTax)
                            {
                                objPay.GetStartAndEndOfTaxPeriod(vlngTaxPeriod,
                                                                    strPayFrequency,
                                                                    ref rdtmPayReferencePeriodStart,
                                                                    ref rdtmPayReferencePeriodEnd);
                                blnFunctionOk = true;
                            }
                            else if (venmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.CalendarMonth)
                            {
                                // fetch PRP based on payframe
                                if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                        vlngFKCompany,
                                                                                        vlngTaxPeriod))
                                {
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmPayDate;
                                }
                                else
                                {
                                    // This break belongs to the outer frequency switch, since the
                                    // inner switch has not begun. A failed company month lookup
                                    // therefore leaves the method with false and both dates
                                    // unchanged.
                                    break;
                                }

                                // From here the start is counted back from the company pay date,
                                // just as the first overload counts back from vdtmPayDate.
                                // Quarterly, half-yearly and annual pay also read the monthly
                                // company table to obtain that date.
                                switch (strPayFrequency)
                                {
                                    case "Monthly":
                                        {
                                            // if the pay day is the last day of the month, we know that the start of the calendar month is the first day of that month.
                                            if (rdtmPayReferencePeriodEnd.Day == System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                            {
                                                intTemp = System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays((intTemp - 1) * -1);
                                            }
                                            else
                                            {
                                                // if the pay day is any other day, we know that the start of the calendar month is 1 month minus 1 day plus 1 day after the pay date.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnFunctionOk = true;
                                        }
                                        break;
                                    case "Quarterly":
                                        {
                                            // if the pay day is the last day of the month, we know that the start of the calendar quarter is the first day of the month of the third month
                                            if (rdtmPayReferencePeriodEnd.Day == System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                            {
                                                intTemp = System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays((intTemp - 1) * -1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                            }
                                            else
                                            {
                                                // if the pay day is any other day, we know that the start of the calendar quarter is 3 months - minus 1 day plus 1 day after the pay date.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-3);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnFunctionOk = true;
                                        }
                                        break;

                                    case "Half-Yearly":
                                        {
                                            // if the pay day is the last day of the month, we know that the start of the half year is the first day of the month of the sixth month
                                            if (rdtmPayReferencePeriodEnd.Day == System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month))
                                            {
                                                intTemp = System.DateTime.DaysInMonth(rdtmPayReferencePeriodEnd.Year, rdtmPayReferencePeriodEnd.Month);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddDays((intTemp - 1) * -1);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                            }
                                            else
                                            {
                                                // if the pay day is any other day, we know that the start of the half year is 6 months - minus 1 day plus 1 day after the pay date.
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-6);
                                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            }
                                            blnFunctionOk = true;
                                        }
                                        break;

                                    case "Annual":
                                        {
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodEnd.AddMonths(-12);
                                            rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                            blnFunctionOk = true;
                                        }
                                        break;
                                }
                            }
                            else
                            {
                                // fetch PRP based on payframe
                                blnFunctionOk = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                                                                        vlngFKCompany,
                                                                                                        vlngTaxPeriod);
                                // Any other type takes the company month row's own start and end,
                                // and only when the lookup returned true.
                                if (blnFunctionOk)
                                {
                                    rdtmPayReferencePeriodStart = dtCompanyMonth[0].dtmMonthStartDate;
                                    rdtmPayReferencePeriodEnd = dtCompanyMonth[0].dtmMonthEndDate;
                                }
                            }
                        }

                        break;
                }
            }

            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Declaration of compliance rows for one company. blnNotSubmittedOnly is forwarded as
        /// given, and this layer does no filtering of its own.
        /// </summary>
        public bool GetDeclarationOfComplianceByCompany(int vintPKCompany, bool blnNotSubmittedOnly,
                                                        ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectDeclarationOfComplianceByCompany(vintPKCompany,
                                                                                            blnNotSubmittedOnly,
                                                                                            ref rdtDeclarationOfCompliance);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The same selection for several companies, whose keys arrive as one string passed
        /// unchanged.
        /// </summary>
        public bool GetDeclarationOfComplianceByCompanyPKs(string vstrCompanyPKs, bool blnNotSubmittedOnly,
                                                                ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectDeclarationOfComplianceByCompanyPKs(vstrCompanyPKs,
                                                                                                blnNotSubmittedOnly,
                                                                                                ref rdtDeclarationOfCompliance);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The same selection for one section key.
        /// </summary>
        public bool GetDeclarationOfComplianceBySection(int vintSection, bool blnNotSubmittedOnly,
                                                            ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectDeclarationOfComplianceBySection(vintSection,
                                                                                            blnNotSubmittedOnly,
                                                                                            ref rdtDeclarationOfCompliance);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// The same selection across all companies, with only the not-submitted flag as input.
        /// </summary>
        public bool GetDeclarationOfComplianceAllCompanies(bool blnNotSubmittedOnly,
                                                                ref dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable rdtDeclarationOfCompliance)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.SelectDeclarationOfComplianceAllCompanies(blnNotSubmittedOnly,
                                                                                                ref rdtDeclarationOfCompliance);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pension provider API submission rows, through the DAL method named
        /// spxSelectPensionProviderAPISubmissions.
        /// </summary>
        public bool GetPensionProviderAPISubmissions(ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                blnFunctionOk = objDALPensionFund.spxSelectPensionProviderAPISubmissions(ref rdtPensionProviderAPISubmission);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                throw Ex;
            }
            return blnFunctionOk;
        }

        /// <summary>
        /// Pension fund rows with their last paid tax period for one scheme reference string, in a
        /// view table type of their own.
        /// </summary>
        public bool GetPensionFundAndLastPaidPeriodBySchemeRef(string vstrSchemeRef, ref dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable rdtPensionFundAndLastPaidPeriod)
        {
            bool blnFunctionOk = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            try
            {
                blnFunctionOk = objDALPensionFund.SelectPensionFundAndLastPaidPeriodBySchemeRef(vstrSchemeRef, ref rdtPensionFundAndLastPaidPeriod);
            }
            catch (System.Data.SqlClient.SqlException Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }
            return blnFunctionOk;
        }


        
        /// <summary>
        /// Answers with the bool from GetPensionFundByBeneficiaryTypeDescriptionAndCompany, passing
        /// the provider name as the beneficiary type description. dtTest is filled by that call,
        /// but its rows are not examined here, so the result is the DAL call's bool rather than a
        /// count of matching records.
        /// </summary>
        public bool IsPensionProviderInThisCompany(string vstrPensionProviderName, int vintCompanyPK)
        {
            bool blnFunctionOk = false;
            dstPensionFund.tblPensionFundDataTable dtTest = new dstPensionFund.tblPensionFundDataTable();

            try
            {
                blnFunctionOk = GetPensionFundByBeneficiaryTypeDescriptionAndCompany(vstrPensionProviderName, vintCompanyPK, ref dtTest);
            }

            catch (System.Data.SqlClient.SqlException Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            catch (System.Exception Ex)
            {
                //throw an error to the user
                throw Ex;
            }
            return blnFunctionOk;
        }
    }
}
