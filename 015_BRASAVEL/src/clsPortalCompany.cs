/*
 * Moves company data between the local company table and a portal company view, and writes the
 * portal's server key back onto companies once they have been sent. The read methods pass straight
 * through to clsDALPortalCompany and fill a vwPortalCompanyDataTable that the caller supplies.
 * SavePortalCompany opens its own connection and transaction and copies a portal row onto a new or
 * existing tblCompany row through TransferPortalCompanyValuesToCompany. It then saves that row
 * and, for a new company, creates the related default rows through SavePortalCompanyRelatedTables
 * on the same transaction before it commits. UpdateCompanyWPK and SetPortalCompanyAsSubmitted work
 * the other way, stamping the server key and the Sent and Active statuses onto a company that is
 * already stored. The class holds no fields, so no state is kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPortalCompany
    {
        /// <summary>
        /// Fills rdtPortalCompany with the portal company row for key vintPK through
        /// clsDALPortalCompany.SelectRow and returns that call's result. A SQL or other exception
        /// is rethrown to the caller rather than turned into a false return.
        /// </summary>
        public bool GetPortalCompanyRow(int vintPK, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnRtn = true;

            clsDALPortalCompany objLogic = new clsDALPortalCompany();

            try
            {
                blnRtn = objLogic.SelectRow(vintPK, ref rdtPortalCompany);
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
        }//end operation GetPortalCompanyRow 

        /// <summary>
        /// Follows the same pattern as GetPortalCompanyRow but calls SelectRows, so the table
        /// passed by reference receives every row the data layer selects and its boolean is passed
        /// through unchanged.
        /// </summary>
        public bool GetPortalCompanyRows(ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnRtn = true;

            clsDALPortalCompany objLogic = new clsDALPortalCompany();

            try
            {
                blnRtn = objLogic.SelectRows(ref rdtPortalCompany);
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
        }//end operation GetPortalCompanyRows     

        /// <summary>
        /// Handles one portal result for a company, where objResult.intLocalID is the local company
        /// key to look up. When that company loads, the server key and statuses are written through
        /// SetRecordAsSubmittedToPortal and that outcome is returned. When it does not load, the
        /// result is kept in a temp table under the label "Company" for later processing and the
        /// method returns false, even though the result was stored.
        /// </summary>
        public bool UpdateCompanyWPK(Classes.WebAPI.Responses.clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnRtn = false;

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow dr = (dstCompany.tblCompanyRow)dtCompany.NewRow();

            var objBLCompany = new clsCompany();

            var SaveTemp = new clsTempWPKUpdate();

            if (objBLCompany.GetCompanyRow(objResult.intLocalID, ref dtCompany))
            {
                blnRtn = SetRecordAsSubmittedToPortal(objResult, dtCompany, ref lsBLLMessage);
            }
            else
            {
                SaveTemp.SaveToTempTableToProcessLater(objResult, "Company", ref lsBLLMessage);
            }
            

            return blnRtn;
        }//end operation UpdateCompanyWPK 

        /// <summary>
        /// Writes the portal outcome onto the first row of dtCompany, so the caller must pass a
        /// table that already holds the loaded company. For example, an intWPK of 812 becomes
        /// lngWPKCompany 812, with row status Sent and portal status Active, and the row is then
        /// passed to clsCompany.UpdateRow.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(Classes.WebAPI.Responses.clsResult objResult, dstCompany.tblCompanyDataTable dtCompany, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnRtn = false;
            dstCompany.tblCompanyRow dr = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            var objBLCompany = new clsCompany();
            // The edits below act on the loaded company at index 0, so they change the existing
            // record instead of adding a new one.
            dr = dtCompany[0];
            // The key is cast through int before it is widened to long, so it must lie within int
            // range.
            dr.lngWPKCompany = (long)(int)objResult.intWPK; //Set Server Key

            dr.lngenmPortalRowStatus = (int)GalneRen.Portal.Enums.PortalRowStatus.Sent;
            dr.lngenmPortalStatus = (int)GalneRen.Portal.Enums.PortalStatus.Active;

            // The local update result decides which message is added. This method appends exactly
            // one message per call, Information or Critical, and it names the company.
            blnRtn = objBLCompany.UpdateRow(dr, ref lsBLLMessage);

            if (blnRtn)
            {
                lsBLLMessage.Add(new clsBLLMessage("Upload Successful", dr.strCompanyName, "Company " + dr.strCompanyName + " has been uploaded to the portal.", clsEnum.enmMessageType.Information));
            }
            else
            {
                lsBLLMessage.Add(new clsBLLMessage("Update Error", dr.strCompanyName, " Error updating company locally.", clsEnum.enmMessageType.Critical));
            }

            return blnRtn;
        }

        /// <summary>
        /// Creates the default rows a newly inserted company needs, using the caller's open
        /// connection and transaction so that they succeed or fail together with the company
        /// insert. vintWPKCompany is used only by the step that creates the none rows. The method
        /// returns true only when all six creators return true. Committing is left to the caller.
        /// </summary>
        public bool SavePortalCompanyRelatedTables(int vintPKCompany, int vintWPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            bool blnRtn = true;
            bool blnExists = false;
            var objCompany = new clsCompany();
            var objUserCompany = new clsUserCompany();
            var ObjCompanyLink = new clsCompanyLink();
            var objCompanyExtension = new clsCompanyExtension();
            var objBLEOYTotal = new clsEOYTotal();
            var objGroups = new clsP35Detail();

            // Each creator runs even after an earlier one has failed, because a failure only
            // clears blnRtn. The later default rows are still attempted on the same transaction
            // before the single rollback below.
            try
            {
                if ((objCompany.CreateCompanyCalendarRows(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany)) == false)
                {
                    blnRtn = false;
                }

                if ((objCompany.CreateCompanyNoneRowsForPortalCompany(vintPKCompany, vintWPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany)) == false)
                {
                    blnRtn = false;
                }

                // blnExists is always false at this point and is passed through unchanged to the
                // user company defaults.
                if ((objUserCompany.CreateUserCompanyDefaultRows(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany, blnExists)) == false)
                {
                    blnRtn = false;
                }//end if

                if ((ObjCompanyLink.CreateCompanyLinkDefaultRow(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany)) == false)
                {
                    blnRtn = false;
                }//end if

                
                if ((objCompanyExtension.CreateCompanyExtensionDefaultRow(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany)) == false)
                {
                    blnRtn = false;
                }//end if

                if ((objGroups.CreateDefaultDeclarationsRow(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany)) == false)
                {
                    blnRtn = false;
                }//end if

                // Rolls back only on failure. On success the transaction stays open so the caller
                // can commit it together with the company row. For this reason SavePortalCompany
                // does not roll back again after this method returns false.
                if (blnRtn == false)
                {
                    rtrnCompany.Rollback();
                }//end if
            }
            catch (SqlException SQLex)
            {

                // The transaction is rolled back before the exception is rethrown, so nothing
                // written on it so far is kept, and the exception still reaches the caller.
                rtrnCompany.Rollback();
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                rtrnCompany.Rollback();
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }//end operation SavePortalCompanyRelatedTables

        /// <summary>
        /// Copies a portal company row onto a tblCompany row one field at a time and replaces each
        /// null portal column with a default. Text becomes an empty string, flags become false,
        /// numbers and keys become 0, and dates become clsDefaultColumnValues.dtm_DEFAULT_VALUE.
        /// Nothing is saved here; the target row is only changed in memory. The method returns true
        /// unless an exception occurs, and any exception is rethrown.
        /// </summary>
        public bool TransferPortalCompanyValuesToCompany(ref dstxPortalCompany.vwPortalCompanyRow rdrCompanyPortal, ref dstCompany.tblCompanyRow rdrCompany)
        {
            bool blnRtn = true;

            try
            {
                // Default values if not set
                rdrCompany.strCompanyName = rdrCompanyPortal.strCompanyName;

                // Each IsNull check comes before the typed property read because a typed dataset
                // property throws when its column holds DBNull. The company name above is copied
                // without this check, so the portal row must carry a name.
                if (rdrCompanyPortal.IsNull("strAddress1")) { rdrCompany.strAddress1 = ""; } else { rdrCompany.strAddress1 = rdrCompanyPortal.strAddress1; };
                if (rdrCompanyPortal.IsNull("strAddress2")) { rdrCompany.strAddress2 = ""; } else { rdrCompany.strAddress2 = rdrCompanyPortal.strAddress2; };
                if (rdrCompanyPortal.IsNull("strAddress3")) { rdrCompany.strAddress3 = ""; } else { rdrCompany.strAddress3 = rdrCompanyPortal.strAddress3; };
                if (rdrCompanyPortal.IsNull("strAddress4")) { rdrCompany.strAddress4 = ""; } else { rdrCompany.strAddress4 = rdrCompanyPortal.strAddress4; };
                if (rdrCompanyPortal.IsNull("strPostcode")) { rdrCompany.strPostcode = ""; } else { rdrCompany.strPostcode = rdrCompanyPortal.strPostcode; };
                if (rdrCompanyPortal.IsNull("strCountry")) { rdrCompany.strCountry = ""; } else { rdrCompany.strCountry = rdrCompanyPortal.strCountry; };
                if (rdrCompanyPortal.IsNull("strPhoneNumber")) { rdrCompany.strPhoneNumber = ""; } else { rdrCompany.strPhoneNumber = rdrCompanyPortal.strPhoneNumber; };
                if (rdrCompanyPortal.IsNull("strTaxRef")) { rdrCompany.strTaxRef = ""; } else { rdrCompany.strTaxRef = rdrCompanyPortal.strTaxRef; };
                if (rdrCompanyPortal.IsNull("blnSERelief")) { rdrCompany.blnSERelief = false; } else { rdrCompany.blnSERelief = rdrCompanyPortal.blnSERelief; };
                if (rdrCompanyPortal.IsNull("blnForenamesOnPayslip")) { rdrCompany.blnForenamesOnPayslip = false; } else { rdrCompany.blnForenamesOnPayslip = rdrCompanyPortal.blnForenamesOnPayslip; };
                if (rdrCompanyPortal.IsNull("blnDisplayForenames")) { rdrCompany.blnDisplayForenames = false; } else { rdrCompany.blnDisplayForenames = rdrCompanyPortal.blnDisplayForenames; };

                // The portal holds the tax district as text, but the company stores a key. A null
                // district gives key 0. Otherwise the text is looked up and the matching
                // tblTaxDistrict row supplies lngPKTaxDistrict.
                if (rdrCompanyPortal.IsNull("strTaxDistrict"))
                {
                    rdrCompany.lngFKTaxDistrict = 0;
                }
                else
                {
                    var objTaxDistrict = new clsTaxDistrict();
                    var dt = new DORVAVO.Datasets.Standard.dstTaxDistrict.tblTaxDistrictDataTable();

                    // When the lookup returns false, lngFKTaxDistrict is left as it was. For an
                    // existing company that is the value already loaded, so an unknown district
                    // name does not clear it.
                    if (objTaxDistrict.GetTaxDistrictWherestrTaxDistrictEqualsRows(rdrCompanyPortal.strTaxDistrict, ref dt))
                    {
                        // Only Rows[0] is used, so if several districts share the same text the
                        // first row returned wins.
                        var dr = (DORVAVO.Datasets.Standard.dstTaxDistrict.tblTaxDistrictRow)dt.Rows[0];
                        rdrCompany.lngFKTaxDistrict = dr.lngPKTaxDistrict;
                    }
                }

                if (rdrCompanyPortal.IsNull("strAccountOfficeRef")) { rdrCompany.strAccountOfficeRef = ""; } else { rdrCompany.strAccountOfficeRef = rdrCompanyPortal.strAccountOfficeRef; };
                if (rdrCompanyPortal.IsNull("strAccountOffice")) { rdrCompany.strAccountOffice = ""; } else { rdrCompany.strAccountOffice = rdrCompanyPortal.strAccountOffice; };
                if (rdrCompanyPortal.IsNull("strCoRegNo")) { rdrCompany.strCoRegNo = ""; } else { rdrCompany.strCoRegNo = rdrCompanyPortal.strCoRegNo; };
                if (rdrCompanyPortal.IsNull("strVATNo")) { rdrCompany.strVATNo = ""; } else { rdrCompany.strVATNo = rdrCompanyPortal.strVATNo; };
                if (rdrCompanyPortal.IsNull("strAccountNo")) { rdrCompany.strAccountNo = ""; } else { rdrCompany.strAccountNo = rdrCompanyPortal.strAccountNo; };
                // A missing date becomes the shared default date value rather than DBNull, so the
                // company row always holds a date here.
                if (rdrCompanyPortal.IsNull("dtmDutyStart")) { rdrCompany.dtmDutyStart = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE; } else { rdrCompany.dtmDutyStart = rdrCompanyPortal.dtmDutyStart; };
                // Postponement amounts for weekly, two-weekly, four-weekly and monthly periods are
                // copied one by one, and 0 stands in for any that are missing.
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponement")) { rdrCompany.lngWeeklyPostponement = 0; } else { rdrCompany.lngWeeklyPostponement = rdrCompanyPortal.lngWeeklyPostponement; };
                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponement")) { rdrCompany.lngTwoWeeklyPostponement = 0; } else { rdrCompany.lngTwoWeeklyPostponement = rdrCompanyPortal.lngTwoWeeklyPostponement; };
                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponement")) { rdrCompany.lngFourWeeklyPostponement = 0; } else { rdrCompany.lngFourWeeklyPostponement = rdrCompanyPortal.lngFourWeeklyPostponement; };
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponement")) { rdrCompany.lngMonthlyPostponement = 0; } else { rdrCompany.lngMonthlyPostponement = rdrCompanyPortal.lngMonthlyPostponement; };
                if (rdrCompanyPortal.IsNull("blnAllowTalmevikToAssessWorkers")) { rdrCompany.blnAllowTalmevikToAssessWorkers = false; } else { rdrCompany.blnAllowTalmevikToAssessWorkers = rdrCompanyPortal.blnAllowTalmevikToAssessWorkers; };
                if (rdrCompanyPortal.IsNull("dtmThreeYearAnniversary")) { rdrCompany.dtmThreeYearAnniversary = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE; } else { rdrCompany.dtmThreeYearAnniversary = rdrCompanyPortal.dtmThreeYearAnniversary; };
                if (rdrCompanyPortal.IsNull("lngEmploymentAllowance")) { rdrCompany.lngEmploymentAllowance = 0; } else { rdrCompany.lngEmploymentAllowance = rdrCompanyPortal.lngEmploymentAllowance; };
                if (rdrCompanyPortal.IsNull("blnPostponeAssessonStaging")) { rdrCompany.blnPostponeAssessonStaging = false; } else { rdrCompany.blnPostponeAssessonStaging = rdrCompanyPortal.blnPostponeAssessonStaging; };
                if (rdrCompanyPortal.IsNull("blnPostponeNewEmployees")) { rdrCompany.blnPostponeNewEmployees = false; } else { rdrCompany.blnPostponeNewEmployees = rdrCompanyPortal.blnPostponeNewEmployees; };
                if (rdrCompanyPortal.IsNull("blnEnableEJPostponement")) { rdrCompany.blnEnableEJPostponement = false; } else { rdrCompany.blnEnableEJPostponement = rdrCompanyPortal.blnEnableEJPostponement; };
                if (rdrCompanyPortal.IsNull("blnEnableEJPostponement")) { rdrCompany.blnEnableEJPostponement = false; } else { rdrCompany.blnEnableEJPostponement = rdrCompanyPortal.blnEnableEJPostponement; };
                if (rdrCompanyPortal.IsNull("blnPRPalignedToTaxperiod")) { rdrCompany.blnPRPalignedToTaxperiod = false; } else { rdrCompany.blnPRPalignedToTaxperiod = rdrCompanyPortal.blnPRPalignedToTaxperiod; };
                if (rdrCompanyPortal.IsNull("blnProRataAgreement")) { rdrCompany.blnProRataAgreement = false; } else { rdrCompany.blnProRataAgreement = rdrCompanyPortal.blnProRataAgreement; };
                if (rdrCompanyPortal.IsNull("dtmDelayAssessmentDate")) { rdrCompany.dtmDelayAssessmentDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE; } else { rdrCompany.dtmDelayAssessmentDate = rdrCompanyPortal.dtmDelayAssessmentDate; };
                // The NewEmp and EJ postponement groups follow the same rule: each value is
                // copied, or 0 is used when it is null.
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponementNewEmp")) { rdrCompany.lngWeeklyPostponementNewEmp = 0; } else { rdrCompany.lngWeeklyPostponementNewEmp = rdrCompanyPortal.lngWeeklyPostponementNewEmp; };
                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponementNewEmp")) { rdrCompany.lngTwoWeeklyPostponementNewEmp = 0; } else { rdrCompany.lngTwoWeeklyPostponementNewEmp = rdrCompanyPortal.lngTwoWeeklyPostponementNewEmp; };
                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponementNewEmp")) { rdrCompany.lngFourWeeklyPostponementNewEmp = 0; } else { rdrCompany.lngFourWeeklyPostponementNewEmp = rdrCompanyPortal.lngFourWeeklyPostponementNewEmp; };
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementNewEmp")) { rdrCompany.lngMonthlyPostponementNewEmp = 0; } else { rdrCompany.lngMonthlyPostponementNewEmp = rdrCompanyPortal.lngMonthlyPostponementNewEmp; };
                if (rdrCompanyPortal.IsNull("lngPostponeAllNewEmps")) { rdrCompany.lngPostponeAllNewEmps = 0; } else { rdrCompany.lngPostponeAllNewEmps = rdrCompanyPortal.lngPostponeAllNewEmps; };
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponementEJ")) { rdrCompany.lngWeeklyPostponementEJ = 0; } else { rdrCompany.lngWeeklyPostponementEJ = rdrCompanyPortal.lngWeeklyPostponementEJ; };
                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponementEJ")) { rdrCompany.lngTwoWeeklyPostponementEJ = 0; } else { rdrCompany.lngTwoWeeklyPostponementEJ = rdrCompanyPortal.lngTwoWeeklyPostponementEJ; };
                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponementEJ")) { rdrCompany.lngFourWeeklyPostponementEJ = 0; } else { rdrCompany.lngFourWeeklyPostponementEJ = rdrCompanyPortal.lngFourWeeklyPostponementEJ; };
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementEJ")) { rdrCompany.lngMonthlyPostponementEJ = 0; } else { rdrCompany.lngMonthlyPostponementEJ = rdrCompanyPortal.lngMonthlyPostponementEJ; };
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementEJ")) { rdrCompany.lngMonthlyPostponementEJ = 0; } else { rdrCompany.lngMonthlyPostponementEJ = rdrCompanyPortal.lngMonthlyPostponementEJ; };
                if (rdrCompanyPortal.IsNull("lngPostponeAllEJs")) { rdrCompany.lngPostponeAllEJs = 0; } else { rdrCompany.lngPostponeAllEJs = rdrCompanyPortal.lngPostponeAllEJs; };
                if (rdrCompanyPortal.IsNull("blnDefineOwnPostponementOnStaging")) { rdrCompany.blnDefineOwnPostponementOnStaging = false; } else { rdrCompany.blnDefineOwnPostponementOnStaging = rdrCompanyPortal.blnDefineOwnPostponementOnStaging; };
                if (rdrCompanyPortal.IsNull("blnWholeMonthPostponementOnNewEmp")) { rdrCompany.blnWholeMonthPostponementOnNewEmp = false; } else { rdrCompany.blnWholeMonthPostponementOnNewEmp = rdrCompanyPortal.blnWholeMonthPostponementOnNewEmp; };
                if (rdrCompanyPortal.IsNull("blnWholeMonthPostponementOnEJ")) { rdrCompany.blnWholeMonthPostponementOnEJ = false; } else { rdrCompany.blnWholeMonthPostponementOnEJ = rdrCompanyPortal.blnWholeMonthPostponementOnEJ; };
                // The portal status is copied as its stored integer, and 0 is used when it is
                // null.
                if (rdrCompanyPortal.IsNull("lngenmPortalStatus")) { rdrCompany.lngenmPortalStatus = 0; } else { rdrCompany.lngenmPortalStatus = rdrCompanyPortal.lngenmPortalStatus; };
                // The server key is read from the portal row's lngWPKCompany and widened to long,
                // and a null gives 0.
                if (rdrCompanyPortal.IsNull("lngWPKPortalCompany")) { rdrCompany.lngWPKCompany = 0; } else { rdrCompany.lngWPKCompany = (long)rdrCompanyPortal.lngWPKCompany; };

                // The closed flag and the portal row status are copied too, so the company keeps
                // the portal's values instead of local ones.
                if (rdrCompanyPortal.IsNull("blnClosed")) { rdrCompany.blnClosed = false; } else { rdrCompany.blnClosed = rdrCompanyPortal.blnClosed; };
                if (rdrCompanyPortal.IsNull("lngenmPortalRowStatus")) { rdrCompany.lngenmPortalRowStatus = 0; } else { rdrCompany.lngenmPortalRowStatus = rdrCompanyPortal.lngenmPortalRowStatus; };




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
        }//end operation TransferPortalCompanyValuesToCompany

        /// <summary>
        /// Marks a stored company as sent. It loads the company by vlngPKCompany, writes the server
        /// key, the portal registration key and the Sent and Active statuses, and then saves
        /// through clsCompany.SaveRow. If the company does not load, it returns false without
        /// saving. Unlike SetRecordAsSubmittedToPortal, it loads the row itself and adds no message
        /// of its own.
        /// </summary>
        public bool SetPortalCompanyAsSubmitted(int vlngPKCompany, long vlngWPKCompany, long vlngWFKPortalRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            var objBLCompany = new clsCompany();

            var dt = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow dr;

            int intAffectedRows = 0;

            try
            {
                if ((objBLCompany.GetCompanyRow(vlngPKCompany, ref dt)))
                {
                    dr = (dstCompany.tblCompanyRow)dt.Rows[0];
                    // vlngWPKCompany is narrowed to int and widened back to long, so the key must
                    // fit in int range to be stored as given.
                    dr.lngWPKCompany = (long)(int)vlngWPKCompany; //Set Server Key
                    dr.lngWFKPortalRegistration = vlngWFKPortalRegistration; //Set Server Key
                    dr.lngenmPortalRowStatus = (int)GalneRen.Portal.Enums.PortalRowStatus.Sent;
                    dr.lngenmPortalStatus = (int)GalneRen.Portal.Enums.PortalStatus.Active;
                    

                    blnRtn = objBLCompany.SaveRow(dr, ref intAffectedRows, ref rlsBLLMessage);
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
        }//end operation SetPortalCompanyAsSubmitted

        /// <summary>
        /// Imports one portal company row into the local company table inside a single transaction
        /// on a connection this method opens. A positive lngPKCompany updates that existing
        /// company. Zero or a negative value creates a new company, which also gets its related
        /// default rows. The transaction commits only when the save succeeds and, for a new
        /// company, every related-row step also succeeds.
        /// </summary>
        public bool SavePortalCompany(dstxPortalCompany.vwPortalCompanyRow vdrPortalCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            var objDALCompany = new clsDALCompany();
            var objCompany = new clsCompany();
            var objConnection = new clsConnection();

            var dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();

            string strConn = "";
            SqlTransaction trnCompany = null;

            int intNewPK = 0;
            int intCompanyPK = 0;
            bool blnNew = false;

            try
            {
                // The connection string is filled through the ref argument before the connection
                // is built from it.
                objConnection.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();

                // Every write below, including the related default rows, shares this transaction.
                // That is how a failed default row also undoes the company insert.
                trnCompany = cnn.BeginTransaction();
                cmd.Transaction = trnCompany;

                // If the positive key finds no local row, nothing is transferred or saved.
                if (vdrPortalCompany.lngPKCompany > 0)
                {
                    intCompanyPK = vdrPortalCompany.lngPKCompany;

                    if (objCompany.GetCompanyRow(intCompanyPK, ref dtCompany))
                    {
                        drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0]; //Load Company

                        //Check That The PortalTable and the WPMT table have the same portal key
                        if (drCompany.lngWPKCompany != vdrPortalCompany.lngWPKCompany && drCompany.lngWPKCompany > 0)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal Company Keys do not match. ", clsEnum.enmMessageType.Critical));
                            blnRtn = false;
                        }
                        else
                        {
                            blnRtn = this.TransferPortalCompanyValuesToCompany(ref vdrPortalCompany, ref drCompany);
                        }//end if
                    }
                    else
                    {
                        blnRtn = false;
                    }//end if
                }
                else
                {
                    //  Create new Company record
                    blnNew = true;
                    // The transfer returns true or throws, so the outcome for a new company comes
                    // from SetCompanyForeignKeys, which runs after the portal values have been
                    // copied.
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
                    blnRtn = this.TransferPortalCompanyValuesToCompany(ref vdrPortalCompany, ref drCompany);
                    blnRtn = objCompany.SetCompanyForeignKeys(ref drCompany);
                }//end if

                
                if(blnRtn)
                {
                    // intNewPK receives the key of the saved row. It is used only for a new
                    // company, where it becomes the key the default rows are created for.
                    if (objCompany.SaveRow(drCompany, ref intNewPK, ref rlsBLLMessage, ref cnn, ref trnCompany))
                    {
                        if (blnNew == true)
                        {
                            intCompanyPK = intNewPK;
                            // Convert.ToInt32 throws OverflowException for a long outside int
                            // range. That exception reaches the catch blocks below, which roll
                            // back and rethrow.
                            int intWPK = Convert.ToInt32(drCompany.lngWPKCompany);

                            blnRtn = this.SavePortalCompanyRelatedTables(intCompanyPK, intWPK, ref rlsBLLMessage, ref cnn, ref trnCompany);
                        }//end if

                        // For an existing company blnRtn is still true from the transfer, so the
                        // commit follows the save directly. A new company commits only when every
                        // related-row step succeeded. A failed step has already rolled back inside
                        // SavePortalCompanyRelatedTables.
                        if (blnRtn)
                        {
                            trnCompany.Commit();
                            blnRtn = true;
                        }
                    }
                    else
                    {
                        // A failed save rolls the transaction back here, so neither the company
                        // row nor any related rows are kept.
                        trnCompany.Rollback();
                        blnRtn = false;
                    }//end if
                }

                // The connection is closed on every path that reaches this line, whether or not
                // the work was committed.
                cnn.Close();
            }   
            catch (SqlException SQLex)
            {

                // trnCompany is still null if the failure happened before BeginTransaction, for
                // example while opening the connection, so the rollback is guarded.
                if (trnCompany != null) trnCompany.Rollback();
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                if (trnCompany != null) trnCompany.Rollback();
                blnRtn = false;
                throw ex; 
            }
            finally
            {
            }

            return blnRtn;
        }//end operation SavePortalCompany 

        /// <summary>
        /// Fills rdtPortalCompany with the portal company rows whose row status matches
        /// enmPortalRowStatus, through SelectRowsPendingUpload. Exceptions are rethrown.
        /// </summary>
        public bool GetPortalCompanyRowsPendingUpload(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnRtn = true;

            clsDALPortalCompany objLogic = new clsDALPortalCompany();

            try
            {
                blnRtn = objLogic.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalCompany);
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
        }//end operation GetPortalCompanyRowsPendingUpload    

        /// <summary>
        /// Same as GetPortalCompanyRowsPendingUpload, but the data layer also restricts the rows to
        /// the company key vlngPKCompany.
        /// </summary>
        public bool GetPortalCompanyRowsPendingUploadByCompany(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngPKCompany, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnRtn = true;

            clsDALPortalCompany objLogic = new clsDALPortalCompany();

            try
            {
                blnRtn = objLogic.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngPKCompany, ref rdtPortalCompany);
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
        }//end operation GetPortalCompanyRowsPendingUploadByCompany   

        /// <summary>
        /// Same as GetPortalCompanyRowsPendingUpload, but the data layer also restricts the rows to
        /// the section key vlngFKSection.
        /// </summary>
        public bool GetPortalCompanyRowsPendingUploadBySection(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngFKSection, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnRtn = true;

            clsDALPortalCompany objLogic = new clsDALPortalCompany();

            try
            {
                blnRtn = objLogic.SelectRowsPendingUploadBySection(enmPortalRowStatus, vlngFKSection, ref rdtPortalCompany);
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
        }//end operation GetPortalCompanyRowsPendingUploadBySection    


    }//end class
}
