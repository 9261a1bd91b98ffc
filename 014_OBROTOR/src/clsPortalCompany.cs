/*
 * Moves company records between the local company table and their portal copies. The read methods
 * pass straight through to QUAVOLIX.clsDALPortalCompany, return its result and fill the caller's
 * table through the ref parameter. After an upload, UpdateCompanyWPK and
 * SetPortalCompanyAsSubmitted stamp the local company with its portal key and mark it awaiting
 * download. Going the other way, SavePortalCompany opens one SQL transaction and copies portal
 * values onto an existing or new local row through TransferPortalCompanyValuesToCompany. It saves
 * that row and, for a new company, creates its default related rows in the same transaction before
 * committing. Every catch block rethrows, so callers must handle exceptions as well as false
 * results.
 */
using System;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using DraleRix.Portal;
using DraleRix.Portal.Enums;
using DraleRix;
using OBROTOR.Classes.WebAPI.Responses;

namespace OBROTOR
{
    /// <summary>
    /// Holds no fields; each method creates its own helper objects, so calls share no state through
    /// an instance.
    /// </summary>
    public class clsPortalCompany
    {

        #region "DAL Functions"

        /// <summary>
        /// Loads the portal company view row keyed by vintPK into rdtPortalCompany. The bool is
        /// whatever clsDALPortalCompany.SelectRow returns, and an exception is rethrown rather than
        /// turned into false.
        /// </summary>
        public bool GetPortalCompanyRow(int vintPK, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnSucessfulOperation = true;
            QUAVOLIX.clsDALPortalCompany clsDLPortalCompany = new QUAVOLIX.clsDALPortalCompany();

            try
            {
                blnSucessfulOperation = clsDLPortalCompany.SelectRow(vintPK, ref rdtPortalCompany);
            }
            catch (SqlException ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucessfulOperation = false;
               throw ex;
            }
            return blnSucessfulOperation;
           
        }

        /// <summary>
        /// Same pass-through as GetPortalCompanyRow but with no key, so SelectRows alone decides
        /// which portal company rows fill the table.
        /// </summary>
        public bool GetPortalCompanyRows(ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnSucessfulOperation = true;
            QUAVOLIX.clsDALPortalCompany clsDLPortalCompany = new QUAVOLIX.clsDALPortalCompany();

            try
            {
                blnSucessfulOperation = clsDLPortalCompany.SelectRows(ref rdtPortalCompany);
            }
            catch (SqlException ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            return blnSucessfulOperation;
        }

        #endregion

        /// <summary>
        /// Handles one upload result for a company, looking up objResult.intLocalID as the local
        /// company key. When found, the row gets its portal key and awaiting-download status. When
        /// not found, the result goes to a temporary table under the "Company" label and the method
        /// returns false, whatever that save did.
        /// </summary>
        public bool UpdateCompanyWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage  )
        {

            bool blnSuccessfulOperation = false;
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            clsCompany clsCompany = new clsCompany();
            clsTempWPKUpdate clsTempWPKUpdate = new clsTempWPKUpdate();

            // GetCompanyRow fills dtCompany, and SetRecordAsSubmittedToPortal reads its first row,
            // so it is only called on this true branch.
            if (clsCompany.GetCompanyRow(objResult.intLocalID, ref dtCompany))
            {

                blnSuccessfulOperation = SetRecordAsSubmittedToPortal(objResult, dtCompany, ref lsBLLMessage);


            }
            else
            {
                // Hands the whole result, the label "Company" and the shared message list to
                // clsTempWPKUpdate; its return value is not kept.
                clsTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "Company", ref lsBLLMessage);
            }

            return blnSuccessfulOperation;
        }

        /// <summary>
        /// Writes the portal key from objResult onto the first row of dtCompany, marks it awaiting
        /// download and saves it through clsCompany.UpdateRow. It then adds one summary message
        /// naming the company: Information on success, Critical on failure. Precondition: dtCompany
        /// holds at least one row.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstCompany.tblCompanyDataTable dtCompany, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnSuccessfulOperation = false;
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            clsCompany clsCompany = new clsCompany();

            // The row made with NewRow above is never added to the table; it is replaced by the
            // fetched row, so UpdateRow works on the company that was read.
            drCompany = dtCompany[0];

            // The portal key is cast to int to fit the lngWPKCompany column.
            drCompany.lngWPKCompany = (int)objResult.intWPK;
            // Both the row-level status and the company portal status are set to awaitingdownload;
            // SetPortalCompanyAsSubmitted sets the same pair.
            drCompany.lngenmPortalRowStatus = (int)PortalRowStatus.awaitingdownload;
            drCompany.lngenmPortalStatus = (int)enmCompanyStatus.awaitingdownload;


            blnSuccessfulOperation = clsCompany.UpdateRow(drCompany, ref lsBLLMessage);

            if (blnSuccessfulOperation)
            {
                lsBLLMessage.Add(new clsBLLMessage("Upload Successful", drCompany.strCompanyName, "Company " + drCompany.strCompanyName + " has been uploaded to the portal.", clsEnum.enmMessageType.Information));
            }
            else
            {
                lsBLLMessage.Add(new clsBLLMessage("Update Error", drCompany.strCompanyName, " Error updating company locally.", clsEnum.enmMessageType.Critical));

            }

            return blnSuccessfulOperation;
        }

        /// <summary>
        /// Copies the portal company columns onto the local company row in place through the ref
        /// parameters; nothing is saved here. Each nullable portal column is tested with IsNull
        /// and, when null, replaced by a neutral value: an empty string for text, false for flags,
        /// 0 for numbers and keys, clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. The tax
        /// district is the one lookup, turning a name into a local key. Returns true unless an
        /// exception is rethrown.
        /// </summary>
        public bool TransferPortalCompanyValuesToCompany(ref CyteFenDAL.Datasets.Standard.dstPortalCompany.tblPortalCompanyRow rdrCompanyPortal, ref dstCompany.tblCompanyRow rdrCompany)
        {
            bool blnSuccessfulOperation = true;
            clsTaxDistrict clsTaxDistrict = new clsTaxDistrict();
            dstTaxDistrict.tblTaxDistrictDataTable dtTaxDistrict = new dstTaxDistrict.tblTaxDistrictDataTable();

            try
            {
                rdrCompany.strCompanyName = rdrCompanyPortal.strCompanyName;

                if (rdrCompanyPortal.IsNull("strAddress1"))
                {
                    rdrCompany.strAddress1 = "";
                }
                else
                {
                    rdrCompany.strAddress1 = rdrCompanyPortal.strAddress1;
                }
                if (rdrCompanyPortal.IsNull("strAddress2"))
                {
                    rdrCompany.strAddress2 = "";
                }
                else
                {
                    rdrCompany.strAddress2 = rdrCompanyPortal.strAddress2;
                }
                if (rdrCompanyPortal.IsNull("strAddress3"))
                {
                    rdrCompany.strAddress3 = "";
                }
                else
                {
                    rdrCompany.strAddress3 = rdrCompanyPortal.strAddress3;
                }
                if (rdrCompanyPortal.IsNull("strAddress4"))
                {
                    rdrCompany.strAddress4 = "";
                }
                else
                {
                    rdrCompany.strAddress4 = rdrCompanyPortal.strAddress4;
                }
                if (rdrCompanyPortal.IsNull("strPostcode"))
                {
                    rdrCompany.strPostcode = "";
                }
                else
                {
                    rdrCompany.strPostcode = rdrCompanyPortal.strPostcode;
                }
                if (rdrCompanyPortal.IsNull("strCountry"))
                {
                    rdrCompany.strCountry = "";
                }
                else
                {
                    rdrCompany.strCountry = rdrCompanyPortal.strCountry;
                }
                if (rdrCompanyPortal.IsNull("strPhoneNumber"))
                {
                    rdrCompany.strPhoneNumber = "";
                }
                else
                {
                    rdrCompany.strPhoneNumber = rdrCompanyPortal.strPhoneNumber;
                }
                if (rdrCompanyPortal.IsNull("strTaxRef"))
                {
                    rdrCompany.strTaxRef = "";
                }
                else
                {
                    rdrCompany.strTaxRef = rdrCompanyPortal.strTaxRef;
                }
                if (rdrCompanyPortal.IsNull("blnSERelief"))
                {
                    rdrCompany.blnSERelief = false;
                }
                else
                {
                    rdrCompany.blnSERelief = rdrCompanyPortal.blnSERelief;
                }
                if (rdrCompanyPortal.IsNull("blnForenamesOnPayslip"))
                {
                    rdrCompany.blnForenamesOnPayslip = false;
                }
                else
                {
                    rdrCompany.blnForenamesOnPayslip = rdrCompanyPortal.blnForenamesOnPayslip;
                }
                if (rdrCompanyPortal.IsNull("blnDisplayForenames"))
                {
                    rdrCompany.blnDisplayForenames = false;
                }
                else
                {
                    rdrCompany.blnDisplayForenames = rdrCompanyPortal.blnDisplayForenames;
                }
                // A null tax district name clears the foreign key to 0.
                if (rdrCompanyPortal.IsNull("strTaxDistrict"))
                {
                    rdrCompany.lngFKTaxDistrict = 0;
                }
                else
                {
                    // A named district is looked up by its text. If the lookup returns false,
                    // lngFKTaxDistrict is left untouched, so an existing company keeps its old
                    // district and a new row keeps whatever the row already held.
                    if (clsTaxDistrict.GetTaxDistrictWherestrTaxDistrictEqualsRows(rdrCompanyPortal.strTaxDistrict, ref dtTaxDistrict))
                    {
                        // When the lookup returns several rows, the first one supplies the key.
                        dstTaxDistrict.tblTaxDistrictRow drTaxDistrict = (dstTaxDistrict.tblTaxDistrictRow)dtTaxDistrict.Rows[0];

                        rdrCompany.lngFKTaxDistrict = drTaxDistrict.lngPKTaxDistrict;
                    }
                }
                if (rdrCompanyPortal.IsNull("strAccountOfficeRef"))
                {
                    rdrCompany.strAccountOfficeRef = "";
                }
                else
                {
                    rdrCompany.strAccountOfficeRef = rdrCompanyPortal.strAccountOfficeRef;
                }
                if (rdrCompanyPortal.IsNull("strAccountOffice"))
                {
                    rdrCompany.strAccountOffice = "";
                }
                else
                {
                    rdrCompany.strAccountOffice = rdrCompanyPortal.strAccountOffice;
                }
                if (rdrCompanyPortal.IsNull("strCoRegNo"))
                {
                    rdrCompany.strCoRegNo = "";
                }
                else
                {
                    rdrCompany.strCoRegNo = rdrCompanyPortal.strCoRegNo;
                }
                if (rdrCompanyPortal.IsNull("strVATNo"))
                {
                    rdrCompany.strVATNo = "";
                }
                else
                {
                    rdrCompany.strVATNo = rdrCompanyPortal.strVATNo;
                }
                if (rdrCompanyPortal.IsNull("strAccountNo"))
                {
                    rdrCompany.strAccountNo = "";
                }
                else
                {
                    rdrCompany.strAccountNo = rdrCompanyPortal.strAccountNo;
                }
                // Null dates become the shared default date constant instead of DBNull; the other
                // date columns below follow the same rule.
                if (rdrCompanyPortal.IsNull("dtmDutyStart"))
                {
                    rdrCompany.dtmDutyStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrCompany.dtmDutyStart = rdrCompanyPortal.dtmDutyStart;
                }
                // Postponement values for each pay frequency (weekly, two-weekly, four-weekly,
                // monthly) default to 0 when the portal sends null.
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponement"))
                {
                    rdrCompany.lngWeeklyPostponement = 0;
                }
                else
                {
                    rdrCompany.lngWeeklyPostponement = rdrCompanyPortal.lngWeeklyPostponement;
                }
                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponement"))
                {
                    rdrCompany.lngTwoWeeklyPostponement = 0;
                }
                else
                {
                    rdrCompany.lngTwoWeeklyPostponement = rdrCompanyPortal.lngTwoWeeklyPostponement;
                }
                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponement"))
                {
                    rdrCompany.lngFourWeeklyPostponement = 0;
                }
                else
                {
                    rdrCompany.lngFourWeeklyPostponement = rdrCompanyPortal.lngFourWeeklyPostponement;
                }
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponement"))
                {
                    rdrCompany.lngMonthlyPostponement = 0;
                }
                else
                {
                    rdrCompany.lngMonthlyPostponement = rdrCompanyPortal.lngMonthlyPostponement;
                }
                if (rdrCompanyPortal.IsNull("blnAllowTalmevikToAssessWorkers"))
                {
                    rdrCompany.blnAllowTalmevikToAssessWorkers = false;
                }
                else
                {
                    rdrCompany.blnAllowTalmevikToAssessWorkers = rdrCompanyPortal.blnAllowTalmevikToAssessWorkers;
                }
                if (rdrCompanyPortal.IsNull("dtmThreeYearAnniversary"))
                {
                    rdrCompany.dtmThreeYearAnniversary = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrCompany.dtmThreeYearAnniversary = rdrCompanyPortal.dtmThreeYearAnniversary;
                }
                if (rdrCompanyPortal.IsNull("lngEmploymentAllowance"))
                {
                    rdrCompany.lngEmploymentAllowance = 0;
                }
                else
                {
                    rdrCompany.lngEmploymentAllowance = rdrCompanyPortal.lngEmploymentAllowance;
                }
                if (rdrCompanyPortal.IsNull("blnPostponeAssessonStaging"))
                {
                    rdrCompany.blnPostponeAssessonStaging = false;
                }
                else
                {
                    rdrCompany.blnPostponeAssessonStaging = rdrCompanyPortal.blnPostponeAssessOnStaging;
                }
                if (rdrCompanyPortal.IsNull("blnPostponeNewEmployees"))
                {
                    rdrCompany.blnPostponeNewEmployees = false;
                }
                else
                {
                    rdrCompany.blnPostponeNewEmployees = rdrCompanyPortal.blnPostponeNewEmployees;
                }
                if (rdrCompanyPortal.IsNull("blnEnableEJPostponement"))
                {
                    rdrCompany.blnEnableEJPostponement = false;
                }
                else
                {
                    rdrCompany.blnEnableEJPostponement = rdrCompanyPortal.blnEnableEJPostponement;
                }
                if (rdrCompanyPortal.IsNull("blnEnableEJPostponement"))
                {
                    rdrCompany.blnEnableEJPostponement = false;
                }
                else
                {
                    rdrCompany.blnEnableEJPostponement = rdrCompanyPortal.blnEnableEJPostponement;
                }
                if (rdrCompanyPortal.IsNull("blnPRPalignedToTaxperiod"))
                {
                    rdrCompany.blnPRPalignedToTaxperiod = false;
                }
                else
                {
                    rdrCompany.blnPRPalignedToTaxperiod = rdrCompanyPortal.blnPRPAlignedToTaxPeriod;
                }
                if (rdrCompanyPortal.IsNull("blnProRataAgreement"))
                {
                    rdrCompany.blnProRataAgreement = false;
                }
                else
                {
                    rdrCompany.blnProRataAgreement = rdrCompanyPortal.blnProRataAgreement;
                }
                if (rdrCompanyPortal.IsNull("dtmDelayAssessmentDate"))
                {
                    rdrCompany.dtmDelayAssessmentDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrCompany.dtmDelayAssessmentDate = rdrCompanyPortal.dtmDelayAssessmentDate;
                }
                // The same four frequencies are repeated for new employees, and further down for
                // the EJ columns, each defaulting to 0.
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponementNewEmp"))
                {
                    rdrCompany.lngWeeklyPostponementNewEmp = 0;
                }
                else
                {
                    rdrCompany.lngWeeklyPostponementNewEmp = rdrCompanyPortal.lngWeeklyPostponementNewEmp;
                }
                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponementNewEmp"))
                {
                    rdrCompany.lngTwoWeeklyPostponementNewEmp = 0;
                }
                else
                {
                    rdrCompany.lngTwoWeeklyPostponementNewEmp = rdrCompanyPortal.lngTwoWeeklyPostponementNewEmp;
                }
                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponementNewEmp"))
                {
                    rdrCompany.lngFourWeeklyPostponementNewEmp = 0;
                }
                else
                {
                    rdrCompany.lngFourWeeklyPostponementNewEmp = rdrCompanyPortal.lngFourWeeklyPostponementNewEmp;
                }
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementNewEmp"))
                {
                    rdrCompany.lngMonthlyPostponementNewEmp =0;
                }
                else
                {
                    rdrCompany.lngMonthlyPostponementNewEmp = rdrCompanyPortal.lngMonthlyPostponementNewEmp;
                }
                if (rdrCompanyPortal.IsNull("lngPostponeAllNewEmps"))
                {
                    rdrCompany.lngPostponeAllNewEmps = 0;
                }
                else
                {
                    rdrCompany.lngPostponeAllNewEmps = rdrCompanyPortal.lngPostponeAllNewEmps;
                }
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponementEJ"))
                {
                    rdrCompany.lngWeeklyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngWeeklyPostponementEJ = rdrCompanyPortal.lngWeeklyPostponementEJ;
                }
                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponementEJ"))
                {
                    rdrCompany.lngTwoWeeklyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngTwoWeeklyPostponementEJ = rdrCompanyPortal.lngTwoWeeklyPostponementEJ;
                }
                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponementEJ"))
                {
                    rdrCompany.lngFourWeeklyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngFourWeeklyPostponementEJ = rdrCompanyPortal.lngFourWeeklyPostponementEJ;
                }
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementEJ"))
                {
                    rdrCompany.lngMonthlyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngMonthlyPostponementEJ = rdrCompanyPortal.lngMonthlyPostponementEJ;
                }
                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementEJ"))
                {
                    rdrCompany.lngMonthlyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngMonthlyPostponementEJ = rdrCompanyPortal.lngMonthlyPostponementEJ;
                }
                if (rdrCompanyPortal.IsNull("lngPostponeAllEJs"))
                {
                    rdrCompany.lngPostponeAllEJs = 0;
                }
                else
                {
                    rdrCompany.lngPostponeAllEJs = rdrCompanyPortal.lngPostponeAllEJs;
                }
                if (rdrCompanyPortal.IsNull("blnDefineOwnPostponementOnStaging"))
                {
                    rdrCompany.blnDefineOwnPostponementOnStaging = false;
                }
                else
                {
                    rdrCompany.blnDefineOwnPostponementOnStaging = rdrCompanyPortal.blnDefineOwnPostponementOnStaging;
                }
                if (rdrCompanyPortal.IsNull("blnWholeMonthPostponementOnNewEmp"))
                {
                    rdrCompany.blnWholeMonthPostponementOnNewEmp = false;
                }
                else
                {
                    rdrCompany.blnWholeMonthPostponementOnNewEmp = rdrCompanyPortal.blnWholeMonthPostponementOnNewEmp;
                }
                if (rdrCompanyPortal.IsNull("blnWholeMonthPostponementOnEJ"))
                {
                    rdrCompany.blnWholeMonthPostponementOnEJ = false;
                }
                else
                {
                    rdrCompany.blnWholeMonthPostponementOnEJ = rdrCompanyPortal.blnWholeMonthPostponementOnEJ;
                }
                // Status columns are copied as the portal sent them, or 0 when null.
                if (rdrCompanyPortal.IsNull("lngenmPortalStatus"))
                {
                    rdrCompany.lngenmPortalStatus = 0;
                }
                else
                {
                    rdrCompany.lngenmPortalStatus = rdrCompanyPortal.lngenmPortalStatus;
                }
                // The portal's own key feeds the local lngWPKCompany, cast to int;
                // SavePortalCompany compares this same pair of keys before calling this method on
                // an existing company.
                if (rdrCompanyPortal.IsNull("lngWPKPortalCompany"))
                {
                    rdrCompany.lngWPKCompany = 0;
                }
                else
                {
                    rdrCompany.lngWPKCompany = (int)rdrCompanyPortal.lngWPKPortalCompany;
                }
                if (rdrCompanyPortal.IsNull("blnClosed"))
                {
                    rdrCompany.blnClosed = false;
                }
                else
                {
                    rdrCompany.blnClosed = rdrCompanyPortal.blnClosed;
                }
                if (rdrCompanyPortal.IsNull("lngenmPortalRowStatus"))
                {
                    rdrCompany.lngenmPortalRowStatus = 0;
                }
                else
                {
                    rdrCompany.lngenmPortalRowStatus = rdrCompanyPortal.lngenmPortalRowStatus;
                }
            }
            catch (SqlException ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;

        }

        /// <summary>
        /// Works like SetRecordAsSubmittedToPortal but takes the keys directly, also stores the
        /// portal registration key, and saves through SaveRow with a warning counter. Returns
        /// false, without adding a message, when no company has the key vlngPKCompany.
        /// </summary>
        public bool SetPortalCompanyAsSubmitted(int vlngPKCompany, long vlngWPKCompany, long vlngWFKPortalRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccessfulOperation = true;
            clsCompany clsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            // Passed by ref to SaveRow to receive its warning count.
            int intWarnings = 0;

            try
            {

                if (clsCompany.GetCompanyRow(vlngPKCompany, ref dtCompany))
                {

                    // Only the first fetched row is changed and saved.
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];


                    // The long portal key is cast to int to fit lngWPKCompany; the registration
                    // key is stored as given.
                    drCompany.lngWPKCompany = (int)vlngWPKCompany;
                    drCompany.lngWFKPortalRegistration = vlngWFKPortalRegistration;
                    drCompany.lngenmPortalRowStatus = (int)PortalRowStatus.awaitingdownload;
                    drCompany.lngenmPortalStatus = (int)enmCompanyStatus.awaitingdownload;

                    blnSuccessfulOperation = clsCompany.SaveRow(drCompany, ref intWarnings, ref rlsBLLMessage);

                }
                else
                {
                    blnSuccessfulOperation = false;
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }
            return blnSuccessfulOperation;
        }

        #region <Component Interactions>
        /// <summary>
        /// Writes one downloaded portal company into the local database inside a single
        /// transaction. A positive lngPKCompany means the company already exists locally and is
        /// updated; otherwise a new row is built and, once saved, gets its default related rows.
        /// The transaction is committed only when the save and, for a new company, every related
        /// row succeed.
        /// </summary>
        public bool SavePortalCompany(CyteFenDAL.Datasets.Standard.dstPortalCompany.tblPortalCompanyRow vdrPortalCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucessfulOperation = true;
            QUAVOLIX.clsDALCompany clsDALCompany = new QUAVOLIX.clsDALCompany();
            clsCompany clsCompany = new clsCompany();
            clsConnection clsConnection = new clsConnection();
            
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();

            string strConnectionString = "";

            SqlTransaction trnCompany = null;
            int intPK = 0;
            int intPKCompany = 0;
            // Set only on the new-company path; it decides whether the related tables are created
            // after the save.
            bool blnClientInformatiomRecordCreated = false;

            try
            {
               

                // The connection and transaction are opened here rather than borrowed. They are
                // handed by ref to SaveRow and SavePortalCompanyRelatedTables so every write
                // shares them.
                clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);

                SqlCommand cmmd = cnn.CreateCommand();

                cnn.Open();
                trnCompany = cnn.BeginTransaction();

                cmmd.Transaction = trnCompany;

                // Example: lngPKCompany 15 reads local company 15 and updates it, while 0 or below
                // builds a new row and flags it so the related rows are created after the insert.
                if (vdrPortalCompany.lngPKCompany > 0)
                {
                    intPKCompany = vdrPortalCompany.lngPKCompany;
                    if (clsCompany.GetCompanyRow(intPKCompany, ref dtCompany))
                    {
                        drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];

                        // The keys must agree unless the local row has no portal key yet. Local 0
                        // with portal 57 passes and links the company; local 42 with portal 57 is
                        // refused with a Critical message and nothing is saved.
                        if (drCompany.lngWPKCompany != vdrPortalCompany.lngWPKPortalCompany && drCompany.lngWPKCompany > 0)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal Company Keys do not match. ", clsEnum.enmMessageType.Critical));
                            blnSucessfulOperation = false;
                        }
                        else
                        {
                            // Reached only when the keys agree or the local key is unset; it
                            // copies portal values over the fetched row.
                            blnSucessfulOperation = TransferPortalCompanyValuesToCompany(ref vdrPortalCompany, ref drCompany);
                        }


                    }
                    else
                    {
                        // A positive key with no matching local row fails with no message, and
                        // nothing is committed.
                        blnSucessfulOperation = false;
                    }
                }
                else
                {
                    blnClientInformatiomRecordCreated = true;
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
                    blnSucessfulOperation = TransferPortalCompanyValuesToCompany(ref vdrPortalCompany, ref drCompany);
                    // SetCompanyForeignKeys works on the copied row, and its result is the one the
                    // save decision below reads.
                    blnSucessfulOperation = clsCompany.SetCompanyForeignKeys(ref drCompany);
                }




                // Nothing is written unless the steps above succeeded; on false the code goes
                // straight to closing the connection without a commit.
                if (blnSucessfulOperation)
                {
                    // SaveRow runs on this method's connection and transaction and fills intPK by
                    // ref. That value becomes the company key the related rows are created under.
                    if (clsCompany.SaveRow(drCompany, ref intPK, ref rlsBLLMessage, ref cnn, ref trnCompany))
                    {
                        if (blnClientInformatiomRecordCreated)
                        {
                            // Only for a new company. If any related row fails, that method rolls
                            // back the transaction itself and returns false, so no commit is
                            // attempted below.
                            blnSucessfulOperation = SavePortalCompanyRelatedTables(intPK, drCompany.lngWPKCompany, ref rlsBLLMessage, ref cnn, ref trnCompany);
                        }

                        if (blnSucessfulOperation)
                        {
                            // The commit is the single point where the company row and its related
                            // rows become permanent together.
                            trnCompany.Commit();
                            blnSucessfulOperation = true;
                        }
                    }
                    else
                    {
                        // A failed SaveRow rolls back straight away.
                        trnCompany.Rollback();
                        blnSucessfulOperation = false;
                    }
                }

                cnn.Close();
            }
            catch (SqlException ex)
            {
                // The transaction can still be null when the failure came before BeginTransaction,
                // for example while getting the connection string or opening the connection.
                if (trnCompany != null)
                {
                    trnCompany.Rollback();
                }
                blnSucessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                if (trnCompany != null)
                {
                    trnCompany.Rollback();
                }
                blnSucessfulOperation = false;
                throw ex;
            }

            finally
            {
            }
            return blnSucessfulOperation;

        }

        /// <summary>
        /// Creates the default rows a newly inserted company needs: calendar rows, none rows tied
        /// to the portal key, user-company defaults, a company link, a company extension and a
        /// declarations row. All six run on the caller's connection and transaction. Each runs even
        /// when an earlier one failed, so the message list can gather every problem. Any failure
        /// rolls back the caller's transaction here, so the caller must not commit when this
        /// returns false.
        /// </summary>
        public bool SavePortalCompanyRelatedTables(int vintPKCompany, int vintWPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection  rcnn, ref SqlTransaction rtrnCompany)
        {
            bool blnSucessfulOperation = true;
            // Passed as the last argument to CreateUserCompanyDefaultRows and fixed at false here.
            bool blnTesting = false;
            clsCompany clsCompany = new clsCompany();
            clsUserCompany clsUserCompany = new clsUserCompany();
            clsCompanyLink clsCompanyLink  = new clsCompanyLink();
            clsCompanyExtension clsCompanyExtension = new clsCompanyExtension();
            clsEOYTotal clsEOYTotal = new clsEOYTotal();
            clsP35Detail clsP35Detail = new clsP35Detail();

            try
            {

                if (!clsCompany.CreateCompanyCalendarRows(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany))
                {
                    blnSucessfulOperation = false;
                }

                // Unlike the other creators, this one also takes the portal key vintWPKCompany.
                if (!clsCompany.CreateCompanyNoneRowsForPortalCompany(vintPKCompany, vintWPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany))
                {
                    blnSucessfulOperation = false;
                }

                if (!clsUserCompany.CreateUserCompanyDefaultRows(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany, blnTesting))
                {
                    blnSucessfulOperation = false;
                }

                if (!clsCompanyLink.CreateCompanyLinkDefaultRow(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany))
                {
                    blnSucessfulOperation = false;
                }

                if (!clsCompanyExtension.CreateCompanyExtensionDefaultRow(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany))
                {
                    blnSucessfulOperation = false;
                }

                if (!clsP35Detail.CreateDefaultDeclarationsRow(vintPKCompany, ref rlsBLLMessage, ref rcnn, ref rtrnCompany))
                {
                    blnSucessfulOperation = false;
                }

                // The rollback happens once, after all six attempts, rather than at the first
                // failure.
                if (!blnSucessfulOperation)
                {
                    rtrnCompany.Rollback();
                }
   
            }
            catch (SqlException ex)
            {
                // Exceptions roll back the shared transaction before being rethrown to
                // SavePortalCompany.
                rtrnCompany.Rollback();
                blnSucessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rtrnCompany.Rollback();
                blnSucessfulOperation = false;
                throw ex;
            }
            finally
            {
            }


            return blnSucessfulOperation;
        }

        

        #endregion

        /// <summary>
        /// Fills the view table with portal company rows selected by the row status
        /// enmPortalRowStatus, through SelectRowsPendingUpload.
        /// </summary>
        public bool GetPortalCompanyRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnSucessfulOperation = true;
            QUAVOLIX.clsDALPortalCompany clsDLPortalCompany = new QUAVOLIX.clsDALPortalCompany();
            try
            {
                blnSucessfulOperation = clsDLPortalCompany.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalCompany);
            }
            catch (SqlException ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            return blnSucessfulOperation;
        }

        /// <summary>
        /// Works as GetPortalCompanyRowsPendingUpload, narrowed to one local company key.
        /// </summary>
        public bool GetPortalCompanyRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngPKCompany,  ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnSucessfulOperation = true;
            QUAVOLIX.clsDALPortalCompany clsDLPortalCompany = new QUAVOLIX.clsDALPortalCompany();
            try
            {
                blnSucessfulOperation = clsDLPortalCompany.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngPKCompany,  ref rdtPortalCompany);
            }
            catch (SqlException ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            return blnSucessfulOperation;
        }

        /// <summary>
        /// Works as the method above but is narrowed by a section key. It fills the standard
        /// CyteFenDAL portal company table rather than the QUAVOLIX view table, so callers must
        /// pass that table type.
        /// </summary>
        public bool GetPortalCompanyRowsPendingUploadBySection(PortalRowStatus enmPortalRowStatus, int vlngFKSection, ref CyteFenDAL.Datasets.Standard.dstPortalCompany.tblPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnSucessfulOperation = true;
            QUAVOLIX.clsDALPortalCompany clsDLPortalCompany = new QUAVOLIX.clsDALPortalCompany();
            try
            {
                blnSucessfulOperation = clsDLPortalCompany.SelectRowsPendingUploadBySection(enmPortalRowStatus, vlngFKSection, ref rdtPortalCompany);
            }
            catch (SqlException ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucessfulOperation = false;
                throw ex;
            }
            return blnSucessfulOperation;
        }


        }

        }
