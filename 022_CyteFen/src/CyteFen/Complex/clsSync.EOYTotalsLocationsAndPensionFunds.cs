/*
 * Uploads a company's pending records to the portal web API, with one region per kind of record:
 * divisions, EOY totals, locations, payment sources, pension funds and employee pension funds. For
 * each kind, a Get method loads the rows with a given portal row status and converts them into API
 * objects. A Submit method then sends that list to an endpoint named after the entity and returns
 * the per-record results. For every kind except divisions, Create and Update wrappers chain Get
 * and Submit with the entity's result processor, using SendAndCreate with POST or SendAndUpdate
 * with PUT. All methods add to one caller-owned message list passed by ref. The last method reads
 * per-beneficiary results from a combined response and writes the returned web keys back.
 */
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Web;

namespace CyteFen.Complex
{
    public partial class clsSync
    {
        #region Division

        /// <summary>
        /// Get any Divisions pending upload
        /// </summary>
        private bool GetDivisions(int intPKCompany, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref List<BRASAVEL.Classes.WebAPI.Standard.Division> lsDivision)
        {
            // Stays false when the fetch finds nothing, and in that case the caller's list is left
            // exactly as it was passed in.
            bool blnDatasetPopulated = false;
            // This instance exists only so that its GetType() tells the converter which element
            // type to build; none of its values are read.
            BRASAVEL.Classes.WebAPI.Standard.Division objDivision = new BRASAVEL.Classes.WebAPI.Standard.Division();
            BRASAVEL.clsPortalDivision objPortalDivision = new BRASAVEL.clsPortalDivision();
            DORVAVO.Datasets.Extended.dstxPortalDivision.vwPortalDivisionDataTable dtPortalDivision = new DORVAVO.Datasets.Extended.dstxPortalDivision.vwPortalDivisionDataTable();

            // Picks this company's rows whose portal status equals enmPortalRowStatus, so one
            // method serves both the create pass and the update pass.
            if (objPortalDivision.GetPortalDivisionRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dtPortalDivision))
            {
                // CopyToDataTable turns the typed table into a plain DataTable and throws on an
                // empty source, so this step relies on the fetch returning true only when it
                // produced rows. The converter's result is cast back to the typed list, which
                // replaces the caller's list.
                lsDivision = (List<BRASAVEL.Classes.WebAPI.Standard.Division>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalDivision.CopyToDataTable(), objDivision.GetType(), true);
                blnDatasetPopulated = true;
            }

            return blnDatasetPopulated;
        }

        /// <summary>
        /// Sends lsDivision to the portal. Returns true only when the transport call returns true
        /// and the status code it reports is exactly "SUCCESS". lsResults is overwritten with the
        /// parsed results whenever the transport call returns true, even if the status check then
        /// fails, so callers should read it only after a true return.
        /// </summary>
        private bool SubmitDivisions(int intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, List<BRASAVEL.Classes.WebAPI.Standard.Division> lsDivision, ref List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            bool blnSummissionSuccessful = false;

            // The entity name is appended to the base URI with no separator added, so this
            // endpoint is the base URI followed directly by "Division".
            string webAPIUrl = CyteFen.clsWebApi.GetAPIURI() + "Division";
            // Both strings start empty and are filled through ref by the transport call below.
            string responseString = "";
            string statusCode = "";
            // Only SendAndCreate maps to POST; any other row status, including SendAndUpdate, is
            // sent as PUT. lsBLLMessage is passed by ref so that the call adds to the same list
            // the caller holds.
            if (CyteFen.clsWebApi.SubmitObjectToPortal(
                    lsDivision,
                    intFKSoftwareSubmittingUser,
                    webAPIUrl,
                    enmPortalRowStatus == GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate ? GalneRen.WebResponse.Enums.Action.POST : GalneRen.WebResponse.Enums.Action.PUT,
                    ref responseString,
                    ref statusCode,
                    ref lsBLLMessage))
            {
                // The body is parsed only inside this branch. When the transport call returns
                // false, the body is never read and lsResults keeps whatever list the caller
                // passed.
                BRASAVEL.Classes.WebAPI.Responses.clsResultResponse objResultReponse = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Responses.clsResultResponse>(responseString);
                lsResults = objResultReponse.lsResult;
                // Plain string equality, so the check is case-sensitive: a status of "Success"
                // would leave the method returning false.
                if (statusCode == "SUCCESS")
                {
                    blnSummissionSuccessful = true;
                }
            }

            return blnSummissionSuccessful;
        }
        #endregion

        #region EOYTotal
        /// <summary>
        /// Uploads every EOY total in SendAndCreate state for the company. Returns true both when
        /// nothing was pending and when the submission succeeded, and false only when a submission
        /// was tried and failed. Example: with two new rows and a SUCCESS reply, the results are
        /// processed and the method returns true; with any other status code, the results are not
        /// processed and it returns false.
        /// </summary>
        private bool CreateEOYTotals(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            // Starts empty and is replaced by GetEOYTotals only when pending rows exist.
            List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal> lsEOYTotal = new List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal>();
            BRASAVEL.clsPortalEOYTotal objPortalEOYTotal = new BRASAVEL.clsPortalEOYTotal();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();

            //Send all new
            if (GetEOYTotals(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, ref lsEOYTotal))
            {
                // The status passed here must match the one used for the fetch, because it decides
                // both which rows were loaded and whether POST or PUT is used.
                if (SubmitEOYTotals(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, lsEOYTotal, ref lsResults, ref lsBLLMessage))
                {
                    // The processor's return value is not checked. Once the submission has
                    // succeeded, the method returns true whatever processing does.
                    objPortalEOYTotal.ProcessEOYTotalResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    // Returns at the first failed submission so the caller can tell a failed
                    // upload apart from an empty one.
                    return false;
                }
            }
            // Also reached when no rows were pending, which counts as success.
            return true;
        }
        /// <summary>
        /// Follows the same flow as CreateEOYTotals but for rows in SendAndUpdate state, which
        /// SubmitEOYTotals sends with PUT. Each wrapper builds its own lists and portal helper, so
        /// the create and update passes share no state apart from lsBLLMessage.
        /// </summary>
        private bool UpdateEOYTotals(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal> lsEOYTotal = new List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal>();
            BRASAVEL.clsPortalEOYTotal objPortalEOYTotal = new BRASAVEL.clsPortalEOYTotal();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();


            //Send all edits
            if (GetEOYTotals(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, ref lsEOYTotal))
            {

                if (SubmitEOYTotals(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, lsEOYTotal, ref lsResults, ref lsBLLMessage))
                {
                    objPortalEOYTotal.ProcessEOYTotalResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Get any EOYTotals pending upload
        /// </summary>
        private bool GetEOYTotals(int intPKCompany, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal> lsEOYTotal)
        {
            // Returned as false when the query finds no pending rows; the ref list is then not
            // touched.
            bool blnDatasetPopulated = false;
            BRASAVEL.Classes.WebAPI.Standard.EOYTotal objEOYTotal = new BRASAVEL.Classes.WebAPI.Standard.EOYTotal();
            BRASAVEL.clsPortalEOYTotal objPortalEOYTotal = new BRASAVEL.clsPortalEOYTotal();
            DORVAVO.Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable dtPortalEOYTotal = new DORVAVO.Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable();

            // The row status selects between new rows and edited rows for this company.
            if (objPortalEOYTotal.GetPortalEOYTotalRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dtPortalEOYTotal))
            {
                // Needs at least one row, because CopyToDataTable throws on an empty source. The
                // untyped result of the converter is cast to the EOY total list.
                lsEOYTotal = (List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalEOYTotal.CopyToDataTable(), objEOYTotal.GetType(), true);
                blnDatasetPopulated = true;
            }

            return blnDatasetPopulated;
        }

        /// <summary>
        /// Posts or puts lsEOYTotal to the "EOYTotal" endpoint and fills lsResults from the
        /// response body. The return is true only if the transport succeeded and the status code is
        /// exactly "SUCCESS".
        /// </summary>
        private bool SubmitEOYTotals(int intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal> lsEOYTotal, ref List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            bool blnSummissionSuccessful = false;

            // The entity name is concatenated onto the base URI as it stands.
            string webAPIUrl = CyteFen.clsWebApi.GetAPIURI() + "EOYTotal";
            string responseString = "";
            string statusCode = "";
            // SendAndCreate becomes POST; every other status becomes PUT.
            if (CyteFen.clsWebApi.SubmitObjectToPortal(
                    lsEOYTotal,
                    intFKSoftwareSubmittingUser,
                    webAPIUrl,
                    enmPortalRowStatus == GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate ? GalneRen.WebResponse.Enums.Action.POST : GalneRen.WebResponse.Enums.Action.PUT,
                    ref responseString,
                    ref statusCode,
                    ref lsBLLMessage))
            {
                // The reply is read as a result envelope, and its result list replaces the
                // caller's lsResults.
                BRASAVEL.Classes.WebAPI.Responses.clsResultResponse objResultReponse = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Responses.clsResultResponse>(responseString);
                lsResults = objResultReponse.lsResult;
                // Case-sensitive comparison with the exact text "SUCCESS".
                if (statusCode == "SUCCESS")
                {
                    blnSummissionSuccessful = true;
                }
            }

            return blnSummissionSuccessful;
        }
        #endregion

        #region Location
        /// <summary>
        /// Sends all locations in SendAndCreate state and hands the per-record results to the
        /// location processor. An empty fetch returns true, a failed submission returns false, and
        /// a successful one returns true no matter what processing reports.
        /// </summary>
        private bool CreateLocations(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.Location> lsLocation = new List<BRASAVEL.Classes.WebAPI.Standard.Location>();
            BRASAVEL.clsPortalLocation objPortalLocation = new BRASAVEL.clsPortalLocation();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();

            //Send all new
            if (GetLocations(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, ref lsLocation))
            {
                // POST is used because the status passed is SendAndCreate.
                if (SubmitLocations(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, lsLocation, ref lsResults, ref lsBLLMessage))
                {
                    // Results are processed only after a successful submission, so record state is
                    // updated from an accepted response only.
                    objPortalLocation.ProcessLocationResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    // A failed submission skips result processing entirely.
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Edit pass for locations: loads rows in SendAndUpdate state and sends them with PUT.
        /// Nothing pending returns true.
        /// </summary>
        private bool UpdateLocations(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.Location> lsLocation = new List<BRASAVEL.Classes.WebAPI.Standard.Location>();
            BRASAVEL.clsPortalLocation objPortalLocation = new BRASAVEL.clsPortalLocation();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();


            //Send all edits
            if (GetLocations(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, ref lsLocation))
            {

                // The same SendAndUpdate status drives the PUT verb inside SubmitLocations.
                if (SubmitLocations(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, lsLocation, ref lsResults, ref lsBLLMessage))
                {
                    objPortalLocation.ProcessLocationResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    // Reports the failed submission to the caller; any messages were already added
                    // to lsBLLMessage by the calls above.
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Get any Locations pending upload
        /// </summary>
        private bool GetLocations(int intPKCompany, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref List<BRASAVEL.Classes.WebAPI.Standard.Location> lsLocation)
        {
            // Stays false and leaves lsLocation untouched when no rows match.
            bool blnDatasetPopulated = false;
            BRASAVEL.Classes.WebAPI.Standard.Location objLocation = new BRASAVEL.Classes.WebAPI.Standard.Location();
            BRASAVEL.clsPortalLocation objPortalLocation = new BRASAVEL.clsPortalLocation();
            DORVAVO.Datasets.Extended.dstxPortalLocation.vwPortalLocationDataTable dtPortalLocation = new DORVAVO.Datasets.Extended.dstxPortalLocation.vwPortalLocationDataTable();

            // Loads this company's location rows whose portal status equals enmPortalRowStatus.
            if (objPortalLocation.GetPortalLocationRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dtPortalLocation))
            {
                // CopyToDataTable throws if there are no rows, so this runs only after the fetch
                // has reported rows. The converter builds Location objects from the type of
                // objLocation.
                lsLocation = (List<BRASAVEL.Classes.WebAPI.Standard.Location>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalLocation.CopyToDataTable(), objLocation.GetType(), true);
                blnDatasetPopulated = true;
            }

            return blnDatasetPopulated;
        }

        /// <summary>
        /// Same submission pattern for locations. Success needs both the transport result and the
        /// exact "SUCCESS" status, and lsResults is set from the body whenever the transport
        /// succeeds.
        /// </summary>
        private bool SubmitLocations(int intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, List<BRASAVEL.Classes.WebAPI.Standard.Location> lsLocation, ref List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            bool blnSummissionSuccessful = false;

            // The endpoint is the base URI followed directly by "Location".
            string webAPIUrl = CyteFen.clsWebApi.GetAPIURI() + "Location";
            string responseString = "";
            string statusCode = "";
            // POST for SendAndCreate, PUT for any other status.
            if (CyteFen.clsWebApi.SubmitObjectToPortal(
                    lsLocation,
                    intFKSoftwareSubmittingUser,
                    webAPIUrl,
                    enmPortalRowStatus == GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate ? GalneRen.WebResponse.Enums.Action.POST : GalneRen.WebResponse.Enums.Action.PUT,
                    ref responseString,
                    ref statusCode,
                    ref lsBLLMessage))
            {
                // Parses the reply and takes its result list as the per-record outcome.
                BRASAVEL.Classes.WebAPI.Responses.clsResultResponse objResultReponse = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Responses.clsResultResponse>(responseString);
                lsResults = objResultReponse.lsResult;
                if (statusCode == "SUCCESS")
                {
                    blnSummissionSuccessful = true;
                }
            }

            return blnSummissionSuccessful;
        }
        #endregion

        #region PaymentSource
        /// <summary>
        /// Create pass for payment sources. It returns true when nothing is pending or the
        /// submission succeeds, and false only when the submission fails.
        /// </summary>
        private bool CreatePaymentSources(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource> lsPaymentSource = new List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource>();
            BRASAVEL.clsPortalPaymentSource objPortalPaymentSource = new BRASAVEL.clsPortalPaymentSource();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();

            //Send all new
            if (GetPaymentSources(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, ref lsPaymentSource))
            {
                // Must pass the same SendAndCreate status as the fetch so that new rows are sent
                // with POST.
                if (SubmitPaymentSources(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, lsPaymentSource, ref lsResults, ref lsBLLMessage))
                {
                    // The processor's return value is ignored; its output reaches the caller only
                    // through lsBLLMessage.
                    objPortalPaymentSource.ProcessPaymentSourceResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Update pass for payment sources, using SendAndUpdate rows and PUT.
        /// </summary>
        private bool UpdatePaymentSources(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource> lsPaymentSource = new List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource>();
            BRASAVEL.clsPortalPaymentSource objPortalPaymentSource = new BRASAVEL.clsPortalPaymentSource();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();


            //Send all edits
            if (GetPaymentSources(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, ref lsPaymentSource))
            {

                // The SendAndUpdate status makes SubmitPaymentSources choose PUT.
                if (SubmitPaymentSources(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, lsPaymentSource, ref lsResults, ref lsBLLMessage))
                {
                    objPortalPaymentSource.ProcessPaymentSourceResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Get any PaymentSources pending upload
        /// </summary>
        private bool GetPaymentSources(int intPKCompany, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource> lsPaymentSource)
        {
            // Remains false when the fetch reports no pending rows.
            bool blnDatasetPopulated = false;
            BRASAVEL.Classes.WebAPI.Standard.PaymentSource objPaymentSource = new BRASAVEL.Classes.WebAPI.Standard.PaymentSource();
            BRASAVEL.clsPortalPaymentSource objPortalPaymentSource = new BRASAVEL.clsPortalPaymentSource();
            DORVAVO.Datasets.Extended.dstxPortalPaymentSource.vwPortalPaymentSourceDataTable dtPortalPaymentSource = new DORVAVO.Datasets.Extended.dstxPortalPaymentSource.vwPortalPaymentSourceDataTable();

            // The fetch for payment sources goes through
            // GetPortalPaymentSourceRowsPendingUploadByWFKCompany, which takes the row status and
            // intPKCompany like the other fetches do.
            if (objPortalPaymentSource.GetPortalPaymentSourceRowsPendingUploadByWFKCompany(enmPortalRowStatus, intPKCompany, ref dtPortalPaymentSource))
            {
                // Converts the rows into PaymentSource objects; CopyToDataTable needs a non-empty
                // table.
                lsPaymentSource = (List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalPaymentSource.CopyToDataTable(), objPaymentSource.GetType(), true);
                blnDatasetPopulated = true;
            }

            return blnDatasetPopulated;
        }

        /// <summary>
        /// Submits the payment source list to the "PaymentSource" endpoint, with the same rules for
        /// choosing POST or PUT and for success as the other Submit methods.
        /// </summary>
        private bool SubmitPaymentSources(int intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource> lsPaymentSource, ref List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            bool blnSummissionSuccessful = false;

            // The entity name is joined straight onto the base URI.
            string webAPIUrl = CyteFen.clsWebApi.GetAPIURI() + "PaymentSource";
            string responseString = "";
            string statusCode = "";
            // The transport call fills responseString and statusCode through ref.
            if (CyteFen.clsWebApi.SubmitObjectToPortal(
                    lsPaymentSource,
                    intFKSoftwareSubmittingUser,
                    webAPIUrl,
                    enmPortalRowStatus == GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate ? GalneRen.WebResponse.Enums.Action.POST : GalneRen.WebResponse.Enums.Action.PUT,
                    ref responseString,
                    ref statusCode,
                    ref lsBLLMessage))
            {
                // Deserialized only after the transport call succeeds; the result list replaces
                // lsResults.
                BRASAVEL.Classes.WebAPI.Responses.clsResultResponse objResultReponse = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Responses.clsResultResponse>(responseString);
                lsResults = objResultReponse.lsResult;
                // Exact, case-sensitive match on "SUCCESS".
                if (statusCode == "SUCCESS")
                {
                    blnSummissionSuccessful = true;
                }
            }

            return blnSummissionSuccessful;
        }
        #endregion

        #region PensionFund
        /// <summary>
        /// Create pass for pension funds. Example: three new rows and a SUCCESS reply mean all
        /// three results go to ProcessPensionFundResults and the method returns true; if nothing is
        /// pending, it returns true without contacting the portal.
        /// </summary>
        private bool CreatePensionFunds(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.PensionFund> lsPensionFund = new List<BRASAVEL.Classes.WebAPI.Standard.PensionFund>();
            BRASAVEL.clsPortalPensionFund objPortalPensionFund = new BRASAVEL.clsPortalPensionFund();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();

            //Send all new
            if (GetPensionFunds(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, ref lsPensionFund))
            {
                // The SendAndCreate status here makes the request a POST.
                if (SubmitPensionFunds(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, lsPensionFund, ref lsResults, ref lsBLLMessage))
                {
                    objPortalPensionFund.ProcessPensionFundResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    // Leaves the results unprocessed and signals failure.
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Update pass for pension funds: loads SendAndUpdate rows and sends them with PUT, with
        /// the same return rules as the create pass.
        /// </summary>
        private bool UpdatePensionFunds(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.PensionFund> lsPensionFund = new List<BRASAVEL.Classes.WebAPI.Standard.PensionFund>();
            BRASAVEL.clsPortalPensionFund objPortalPensionFund = new BRASAVEL.clsPortalPensionFund();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();


            //Send all edits
            if (GetPensionFunds(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, ref lsPensionFund))
            {

                // Passes SendAndUpdate so that the edits are sent with PUT.
                if (SubmitPensionFunds(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, lsPensionFund, ref lsResults, ref lsBLLMessage))
                {
                    objPortalPensionFund.ProcessPensionFundResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Get any PensionFunds pending upload
        /// </summary>
        private bool GetPensionFunds(int intPKCompany, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref List<BRASAVEL.Classes.WebAPI.Standard.PensionFund> lsPensionFund)
        {
            // False means no pending rows were found and lsPensionFund was not replaced.
            bool blnDatasetPopulated = false;
            BRASAVEL.Classes.WebAPI.Standard.PensionFund objPensionFund = new BRASAVEL.Classes.WebAPI.Standard.PensionFund();
            BRASAVEL.clsPortalPensionFund objPortalPensionFund = new BRASAVEL.clsPortalPensionFund();
            DORVAVO.Datasets.Extended.dstxPortalPensionFund.vwPortalPensionFundDataTable dtPortalPensionFund = new DORVAVO.Datasets.Extended.dstxPortalPensionFund.vwPortalPensionFundDataTable();

            // Loads this company's pension fund rows whose portal status matches.
            if (objPortalPensionFund.GetPortalPensionFundRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dtPortalPensionFund))
            {
                // Builds PensionFund objects from the copied rows; the copy throws if no rows are
                // present.
                lsPensionFund = (List<BRASAVEL.Classes.WebAPI.Standard.PensionFund>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalPensionFund.CopyToDataTable(), objPensionFund.GetType(), true);
                blnDatasetPopulated = true;
            }

            return blnDatasetPopulated;
        }

        /// <summary>
        /// Sends pension funds to the "PensionFund" endpoint. It reports success only for a
        /// successful transport call with status exactly "SUCCESS".
        /// </summary>
        private bool SubmitPensionFunds(int intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, List<BRASAVEL.Classes.WebAPI.Standard.PensionFund> lsPensionFund, ref List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            bool blnSummissionSuccessful = false;

            // The endpoint name is appended to the base URI without any separator.
            string webAPIUrl = CyteFen.clsWebApi.GetAPIURI() + "PensionFund";
            string responseString = "";
            string statusCode = "";
            // POST when the status is SendAndCreate, PUT otherwise.
            if (CyteFen.clsWebApi.SubmitObjectToPortal(
                    lsPensionFund,
                    intFKSoftwareSubmittingUser,
                    webAPIUrl,
                    enmPortalRowStatus == GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate ? GalneRen.WebResponse.Enums.Action.POST : GalneRen.WebResponse.Enums.Action.PUT,
                    ref responseString,
                    ref statusCode,
                    ref lsBLLMessage))
            {
                // The result list from the response replaces lsResults before the status code is
                // checked.
                BRASAVEL.Classes.WebAPI.Responses.clsResultResponse objResultReponse = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Responses.clsResultResponse>(responseString);
                lsResults = objResultReponse.lsResult;
                if (statusCode == "SUCCESS")
                {
                    blnSummissionSuccessful = true;
                }
            }

            return blnSummissionSuccessful;
        }
        #endregion

        #region EmployeePensionFund
        /// <summary>
        /// Create pass for employee pension funds. An empty fetch counts as success, and a failed
        /// submission returns false before any result is processed.
        /// </summary>
        private bool CreateEmployeePensionFunds(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> lsEmployeePensionFund = new List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund>();
            BRASAVEL.clsPortalEmployeePensionFund objPortalEmployeePensionFund = new BRASAVEL.clsPortalEmployeePensionFund();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();

            //Send all new
            if (GetEmployeePensionFunds(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, ref lsEmployeePensionFund))
            {
                // SendAndCreate here means the rows are sent with POST.
                if (SubmitEmployeePensionFunds(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, lsEmployeePensionFund, ref lsResults, ref lsBLLMessage))
                {
                    // Processing output is not inspected; the method returns true once the
                    // submission succeeded.
                    objPortalEmployeePensionFund.ProcessEmployeePensionFundResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Update pass for employee pension funds, sending SendAndUpdate rows with PUT.
        /// </summary>
        private bool UpdateEmployeePensionFunds(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> lsEmployeePensionFund = new List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund>();
            BRASAVEL.clsPortalEmployeePensionFund objPortalEmployeePensionFund = new BRASAVEL.clsPortalEmployeePensionFund();
            List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults = new List<BRASAVEL.Classes.WebAPI.Responses.clsResult>();


            //Send all edits
            if (GetEmployeePensionFunds(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, ref lsEmployeePensionFund))
            {

                // Passing SendAndUpdate makes the submit step use PUT.
                if (SubmitEmployeePensionFunds(intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, lsEmployeePensionFund, ref lsResults, ref lsBLLMessage))
                {
                    objPortalEmployeePensionFund.ProcessEmployeePensionFundResults(lsResults, ref lsBLLMessage);
                }
                else
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Get any EmployeePensionFunds pending upload
        /// </summary>
        private bool GetEmployeePensionFunds(int intPKCompany, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> lsEmployeePensionFund)
        {
            // False when the fetch returns no rows; the ref list then keeps the caller's value.
            bool blnDatasetPopulated = false;
            BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmployeePensionFund = new BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund();
            BRASAVEL.clsPortalEmployeePensionFund objPortalEmployeePensionFund = new BRASAVEL.clsPortalEmployeePensionFund();
            DORVAVO.Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable dtPortalEmployeePensionFund = new DORVAVO.Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable();

            // Loads this company's employee pension fund rows that carry the requested portal
            // status.
            if (objPortalEmployeePensionFund.GetPortalEmployeePensionFundRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dtPortalEmployeePensionFund))
            {
                // Converts the rows into EmployeePensionFund objects, which relies on at least one
                // row being present for CopyToDataTable.
                lsEmployeePensionFund = (List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtPortalEmployeePensionFund.CopyToDataTable(), objEmployeePensionFund.GetType(), true);
                blnDatasetPopulated = true;
            }

            return blnDatasetPopulated;
        }

        /// <summary>
        /// Sends employee pension funds to the "EmployeePensionFund" endpoint. Success requires
        /// both the transport call and an exact "SUCCESS" status code.
        /// </summary>
        private bool SubmitEmployeePensionFunds(int intFKSoftwareSubmittingUser, GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> lsEmployeePensionFund, ref List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            bool blnSummissionSuccessful = false;

            // The entity name is concatenated straight onto the base URI.
            string webAPIUrl = CyteFen.clsWebApi.GetAPIURI() + "EmployeePensionFund";
            string responseString = "";
            string statusCode = "";
            // Only SendAndCreate gives POST; all other statuses give PUT.
            if (CyteFen.clsWebApi.SubmitObjectToPortal(
                    lsEmployeePensionFund,
                    intFKSoftwareSubmittingUser,
                    webAPIUrl,
                    enmPortalRowStatus == GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate ? GalneRen.WebResponse.Enums.Action.POST : GalneRen.WebResponse.Enums.Action.PUT,
                    ref responseString,
                    ref statusCode,
                    ref lsBLLMessage))
            {
                // The parsed result list replaces lsResults whenever the transport call succeeded.
                BRASAVEL.Classes.WebAPI.Responses.clsResultResponse objResultReponse = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Responses.clsResultResponse>(responseString);
                lsResults = objResultReponse.lsResult;
                // Case-sensitive check on the status text.
                if (statusCode == "SUCCESS")
                {
                    blnSummissionSuccessful = true;
                }
            }

            return blnSummissionSuccessful;
        }
        #endregion

        /// <summary>
        /// We need to update our web PKs from the main QTAC server
        /// </summary>
        private bool UpdateWebPrimaryKeys(BRASAVEL.Classes.WebAPI.Complex.DbEntityCompleteResult objDbEntityCompleteResponse, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            // Starts true and turns false as soon as one beneficiary key update succeeds. The
            // method therefore returns true when the list is null, empty, all failed, or no update
            // call returned true, and false once at least one key was stored. Example: results
            // [Failed, stored, not stored] give one error message and a return of false.
            bool blnFail = true;
            BRASAVEL.clsPortalBeneficiary objPortalBeneficiary = new BRASAVEL.clsPortalBeneficiary();
            // Only the beneficiary results of the combined response are read. A null list skips
            // the loop and leaves the return value true.
            if (objDbEntityCompleteResponse.lsBeneficiary != null)
            {
                foreach (BRASAVEL.Classes.WebAPI.Responses.clsResult objResult in objDbEntityCompleteResponse.lsBeneficiary)
                {
                    // A failed record adds an "Upload Error" message labelled "Pension Provider"
                    // carrying the server's text, its key is not updated, and the loop moves on to
                    // the next record.
                    if (objResult.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new BRASAVEL.clsBLLMessage("Upload Error", "Pension Provider", objResult.strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                    else
                    {
                        // Any status other than Failed goes to the key update, which receives the
                        // whole result and can add to the shared message list.
                        if (objPortalBeneficiary.UpdateBeneficiaryWPK(objResult, ref lsBLLMessage))
                        {
                            blnFail = false;
                        }
                    }
                }
            }
            return blnFail;
        }
    }
}
