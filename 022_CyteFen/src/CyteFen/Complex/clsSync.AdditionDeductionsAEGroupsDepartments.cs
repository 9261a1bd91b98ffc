/*
 * Pushes a company's locally pending addition/deduction, AEGroup, Department and Division rows to
 * a web portal, and gathers pending child rows whose parent has already been sent. Each Create or
 * Update method asks a Get helper for the company's rows with one portal row status, which arrive
 * as typed data-table rows converted into API objects. A Submit helper then sends them to an
 * entity-named endpoint, using POST for SendAndCreate and PUT otherwise. The portal's results are
 * handed to the matching portal class to process, and messages travel through a by-reference list.
 * An empty fetch counts as success, while a failed submission stops before any results are
 * processed.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Data.SqlClient;
using BRASAVEL;
using DORVAVO;
using BRASAVEL.Classes.WebAPI.Complex;
using BRASAVEL.Classes.WebAPI.Standard;
using GalneRen.Portal.Enums;
using GalneRen.WebResponse.Enums;
using Newtonsoft.Json;
using BRASAVEL.Classes.WebAPI.Responses;
using Action = GalneRen.WebResponse.Enums.Action;

using CyteFen;

namespace CyteFen.Complex
{
    public partial class clsSync
    {
        #region private entities
        /// <summary>
        /// Gathers, for one portal row status, the pending rows of eight child kinds whose parent
        /// has already been sent, and stores them on the caller's container. Each kind is queried
        /// on its own, so one kind with rows is enough for a true result. Kinds with no rows keep
        /// the empty list created below rather than staying unset.
        /// </summary>
        private bool GetRemainingEntitiesNotSubmitted(PortalRowStatus enmPortalRowStatus, ref ChildEntityComplete objEntityComplete)
        {
            bool bolReturn = false;
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            clsPortalCompany objPortalCompany = new clsPortalCompany();
            clsPortalAEGroup objPortalAEGroup = new clsPortalAEGroup();
            clsPortalPaymentSource objPortalPaymentSource = new clsPortalPaymentSource();
            clsPortalDivision objPortalDivision = new clsPortalDivision();
            clsPortalDepartment objPortalDepartment = new clsPortalDepartment();
            clsPortalLocation objPortalLocation = new clsPortalLocation();
            clsPortalEOYTotal objPortalEOYTotal = new clsPortalEOYTotal();
            clsPortalPensionFund objPortalPensionFund = new clsPortalPensionFund();
            clsPortalEmployeePensionFund objPortalPensionFundEmployee = new clsPortalEmployeePensionFund();
            EmployeePensionFund objStdEmployeePensionFund = new EmployeePensionFund();
            DORVAVO.Datasets.Extended.dstxPortalCompany.vwPortalCompanyDataTable dtPortalCompany = new DORVAVO.Datasets.Extended.dstxPortalCompany.vwPortalCompanyDataTable();
            DORVAVO.Datasets.Extended.dstxPortalAEGroup.vwPortalAEGroupDataTable dtPortalAEGroup = new DORVAVO.Datasets.Extended.dstxPortalAEGroup.vwPortalAEGroupDataTable();
            DORVAVO.Datasets.Extended.dstxPortalPaymentSource.vwPortalPaymentSourceDataTable dtPortalPaymentSource = new DORVAVO.Datasets.Extended.dstxPortalPaymentSource.vwPortalPaymentSourceDataTable();
            DORVAVO.Datasets.Extended.dstxPortalDivision.vwPortalDivisionDataTable dtPortalDivision = new DORVAVO.Datasets.Extended.dstxPortalDivision.vwPortalDivisionDataTable();
            DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentDataTable dtPortalDepartment = new DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentDataTable();
            DORVAVO.Datasets.Extended.dstxPortalLocation.vwPortalLocationDataTable dtPortalLocation = new DORVAVO.Datasets.Extended.dstxPortalLocation.vwPortalLocationDataTable();
            DORVAVO.Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable dtPortalEOYTotal = new DORVAVO.Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalDataTable();
            DORVAVO.Datasets.Extended.dstxPortalPensionFund.vwPortalPensionFundDataTable dtPortalPensionFund = new DORVAVO.Datasets.Extended.dstxPortalPensionFund.vwPortalPensionFundDataTable();
            DORVAVO.Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable dtPortalPensionFundEmployee = new DORVAVO.Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable();
            CompanyComplete objCompanyComplete = new CompanyComplete();
            Company objStdCompany = new Company();
            AEGroup objStdAEGroup = new AEGroup();
            PaymentSource objStdPaymentSource = new PaymentSource();
            Department objStdDepartment = new Department();
            Division objStdDivision = new Division();
            EOYTotal objStdEOYTotal = new EOYTotal();
            Location objStdLocation = new Location();
            PensionFund objStdPensionFund = new PensionFund();
            List<AEGroup> lsAEGroup = new List<AEGroup>();
            List<PaymentSource> lsPaymentSource = new List<PaymentSource>();
            List<Department> lsDepartment = new List<Department>();
            List<Division> lsDivision = new List<Division>();
            List<EOYTotal> lsEOYTotal = new List<EOYTotal>();
            List<Location> lsLocation = new List<Location>();
            List<PensionFund> lsPensionFund = new List<PensionFund>();
            List<EmployeeComplete> lsEmployeeComplete = new List<EmployeeComplete>();
            List<EmployeePensionFund> lsEmployeePensionFund = new List<EmployeePensionFund>();

            //AEGroup 
            if (objPortalAEGroup.GetPortalAEGroupRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalAEGroup))
            {
                // The typed view rows are copied into a plain DataTable and mapped onto objects of
                // the type given by GetType(). CopyToDataTable throws InvalidOperationException on
                // a source with no rows, so this mapping runs only inside the branch where the
                // query reported success.
                lsAEGroup = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalAEGroup.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalAEGroup.vwPortalAEGroupRow>(), objStdAEGroup.GetType(), true).Cast<AEGroup>().ToList();
                // The flag is set inside each branch, so the result becomes true as soon as any
                // single kind returns rows.
                bolReturn = true;
            }

            //Department
            if (objPortalDepartment.GetPortalDepartmentRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalDepartment))
            {
                // This follows the AEGroup block's pattern. Each block writes only its own list,
                // so the order of these blocks does not change the result.
                lsDepartment = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalDepartment.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentRow>(), objStdDepartment.GetType(), true).Cast<Department>().ToList();
                bolReturn = true;
            }

            //Division
            if (objPortalDivision.GetPortalDivisionRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalDivision))
            {
                lsDivision = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalDivision.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalDivision.vwPortalDivisionRow>(), objStdDivision.GetType(), true).Cast<Division>().ToList();
                bolReturn = true;
            }

            //Location
            if (objPortalLocation.GetPortalLocationRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalLocation))
            {
                lsLocation = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalLocation.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalLocation.vwPortalLocationRow>(), objStdLocation.GetType(), true).Cast<Location>().ToList();
                bolReturn = true;
            }

            //EOYTotal
            if (objPortalEOYTotal.GetPortalEOYTotalRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalEOYTotal))
            {
                lsEOYTotal = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalEOYTotal.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalEOYTotal.vwPortalEOYTotalRow>(), objStdEOYTotal.GetType(), true).Cast<EOYTotal>().ToList();
                bolReturn = true;
            }

            //PaymentSource
            if (objPortalPaymentSource.GetPortalPaymentSourceRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalPaymentSource))
            {
                lsPaymentSource = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalPaymentSource.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalPaymentSource.vwPortalPaymentSourceRow>(), objStdPaymentSource.GetType(), true).Cast<PaymentSource>().ToList();
                bolReturn = true;
            }

            //PensionFund
            if (objPortalPensionFund.GetPortalPensionFundRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalPensionFund))
            {
                lsPensionFund = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalPensionFund.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalPensionFund.vwPortalPensionFundRow>(), objStdPensionFund.GetType(), true).Cast<PensionFund>().ToList();
                bolReturn = true;
            }

            //EmployeePensionFund
            if (objPortalPensionFundEmployee.GetPortalEmployeePensionFundRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref dtPortalPensionFundEmployee))
            {
                // Employee pension funds come from their own view, separate from the pension fund
                // view queried just above, and map onto EmployeePensionFund objects.
                lsEmployeePensionFund = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dtPortalPensionFundEmployee.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundRow>(), objStdEmployeePensionFund.GetType(), true).Cast<EmployeePensionFund>().ToList();
                bolReturn = true;
            }

            // Example: if only the Department and Location queries find rows, bolReturn is true,
            // and the container gets two filled lists plus six empty ones.
            if (bolReturn)
            {
                // All eight lists are assigned together, so a kind with nothing pending ends up as
                // an empty list on the container instead of keeping whatever the container held
                // before.
                objEntityComplete.AEGroups = lsAEGroup;
                objEntityComplete.Departments = lsDepartment;
                objEntityComplete.Divisions = lsDivision;
                objEntityComplete.EmployeePensionFunds = lsEmployeePensionFund;
                objEntityComplete.EOYTotals = lsEOYTotal;
                objEntityComplete.Locations = lsLocation;
                objEntityComplete.PaymentSources = lsPaymentSource;
                objEntityComplete.PensionFunds = lsPensionFund;
            }
            else
            {
                bolReturn = false;
                // The container is passed by reference, so the caller's own variable becomes null
                // here. Callers must check the return value before using the container.
                objEntityComplete = null;
            }

            return bolReturn;
        }
        #endregion

        #region private AdditionDeduction
        /// <summary>
        /// Sends the company's rows marked SendAndCreate to the portal as new addition/deduction
        /// records, then lets the portal class process the per-row outcomes. It returns true when
        /// there is nothing to send and false only when the submission step fails. Messages from
        /// the steps travel through lsBLLMessage by reference.
        /// </summary>
        private bool CreateAdditionDeductions(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<AdditionDeduction> lsAdditionDeduction = new List<AdditionDeduction>();
            clsPortalAdditionDeduction objPortalAdditionDeduction = new clsPortalAdditionDeduction();
            List<clsResult> lsResults = new List<clsResult>();

            // Having no pending rows is not an error. The method reports success without
            // contacting the portal.
            if (GetAdditionDeductions(intPKCompany, PortalRowStatus.SendAndCreate, ref lsAdditionDeduction) == false)
            {
                return true;
            }

            // A failed submit returns here, so ProcessAdditionDeductionResults is not called and
            // any results the submit obtained are dropped.
            if (SubmitAdditionDeductions(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndCreate, lsAdditionDeduction, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            // By this point lsResults holds the list deserialized from the portal's response
            // inside SubmitAdditionDeductions, replacing the empty list created above.
            objPortalAdditionDeduction.ProcessAdditionDeductionResults(lsResults, ref lsBLLMessage);

            return true;
        }
        /// <summary>
        /// Works like CreateAdditionDeductions but for rows marked SendAndUpdate. That status also
        /// makes the submit use PUT instead of POST.
        /// </summary>
        private bool UpdateAdditionDeductions(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<AdditionDeduction> lsAdditionDeduction = new List<AdditionDeduction>();
            clsPortalAdditionDeduction objPortalAdditionDeduction = new clsPortalAdditionDeduction();
            List<clsResult> lsResults = new List<clsResult>();

            if (GetAdditionDeductions(intPKCompany, PortalRowStatus.SendAndUpdate, ref lsAdditionDeduction) == false)
            {
                return true;
            }

            if (SubmitAdditionDeductions(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndUpdate, lsAdditionDeduction, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            objPortalAdditionDeduction.ProcessAdditionDeductionResults(lsResults, ref lsBLLMessage);

            return true;
        }
        /// <summary>
        /// Loads the company's addition/deduction rows with the given status and converts them to
        /// AdditionDeduction objects. It returns false, leaving the caller's list as it was, when
        /// the query reports nothing to load.
        /// </summary>
        private bool GetAdditionDeductions(int intPKCompany, PortalRowStatus enmPortalRowStatus, ref List<AdditionDeduction> lsAdditionDeduction)
        {
            bool bolReturn = false;
            AdditionDeduction objQTACAdditionDeduction = new AdditionDeduction();
            clsPortalAdditionDeduction objPortalAdditionDeduction = new clsPortalAdditionDeduction();
            DORVAVO.Datasets.Extended.dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable dt = new DORVAVO.Datasets.Extended.dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable();

            if (objPortalAdditionDeduction.GetPortalAdditionDeductionRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dt))
            {
                // As in the other conversions, CopyToDataTable would throw on an empty source,
                // which is why this runs only after the query reports success.
                lsAdditionDeduction = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dt.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalAdditionDeduction.vwPortalAdditionDeductionRow>(), objQTACAdditionDeduction.GetType(), true).Cast<AdditionDeduction>().ToList();
                bolReturn = true;
            }

            return bolReturn;
        }
        /// <summary>
        /// Sends a batch to the portal's AdditionDeduction endpoint and returns its per-row results
        /// through lsResults. It is true only when the transport call succeeds and the validation
        /// result is exactly SUCCESS. Results are still copied out when validation fails, but
        /// callers then return before using them.
        /// </summary>
        private bool SubmitAdditionDeductions(int intFKSoftwareSubmittingUser, PortalRowStatus enmPortalRowStatus, List<AdditionDeduction> lsAdditionDeduction, ref List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool bolReturn = false;
            // The route is the API base URI with the entity name appended directly; no separator
            // is added here.
            string strURL = clsWebApi.GetAPIURI() + "AdditionDeduction";
            string strJSONResponse = "";
            string strValidationResult = "";

            // Only SendAndCreate maps to POST; every other status, including SendAndUpdate, is
            // sent as PUT. The call fills strJSONResponse and strValidationResult through their
            // ref parameters.
            if (clsWebApi.SubmitObjectToPortal(lsAdditionDeduction, intFKSoftwareSubmittingUser, strURL, (enmPortalRowStatus == PortalRowStatus.SendAndCreate ? Action.POST : Action.PUT), ref strJSONResponse, ref strValidationResult, ref lsBLLMessage))
            {
                // The response body is read as a result envelope. Its lsResult list is what the
                // ProcessAdditionDeductionResults step later consumes.
                clsResultResponse objResultResponse1 = JsonConvert.DeserializeObject<clsResultResponse>(strJSONResponse);

                // This replaces the caller's list reference outright. If the transport call fails,
                // this line is skipped and the caller keeps its original empty list.
                lsResults = objResultResponse1.lsResult;

                // Ordinal, case-sensitive comparison. Any other value, including "Success", makes
                // the method return false even though lsResults was already replaced.
                if (strValidationResult == "SUCCESS")
                {
                    bolReturn = true;
                }
            }

            return bolReturn;
        }
        #endregion

        #region private AEGroup
        /// <summary>
        /// Uses the same create flow as the addition/deduction pair, for AEGroup rows: fetch
        /// SendAndCreate rows, POST them, then pass the outcomes to clsPortalAEGroup.
        /// </summary>
        private bool CreateAEGroups(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<AEGroup> lsAEGroup = new List<AEGroup>();
            clsPortalAEGroup objPortalAEGroup = new clsPortalAEGroup();
            List<clsResult> lsResults = new List<clsResult>();

            // An empty fetch returns true, so only a failed submission makes this step report
            // failure.
            if (GetAEGroups(intPKCompany, PortalRowStatus.SendAndCreate, ref lsAEGroup) == false)
            {
                return true;
            }

            if (SubmitAEGroups(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndCreate, lsAEGroup, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            // Result processing runs only after a submission that passed both the transport check
            // and the SUCCESS validation check.
            objPortalAEGroup.ProcessAEGroupResults(lsResults, ref lsBLLMessage);

            return true;
        }
        /// <summary>
        /// This is the SendAndUpdate counterpart of CreateAEGroups; the status choice makes
        /// SubmitAEGroups use PUT.
        /// </summary>
        private bool UpdateAEGroups(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<AEGroup> lsAEGroup = new List<AEGroup>();
            clsPortalAEGroup objPortalAEGroup = new clsPortalAEGroup();
            List<clsResult> lsResults = new List<clsResult>();

            if (GetAEGroups(intPKCompany, PortalRowStatus.SendAndUpdate, ref lsAEGroup) == false)
            {
                return true;
            }

            if (SubmitAEGroups(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndUpdate, lsAEGroup, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            objPortalAEGroup.ProcessAEGroupResults(lsResults, ref lsBLLMessage);

            return true;
        }
        /// <summary>
        /// Queries AEGroup rows for one company and status. Unlike the parent-sent query in
        /// GetRemainingEntitiesNotSubmitted, this query is filtered by company key.
        /// </summary>
        private bool GetAEGroups(int intPKCompany, PortalRowStatus enmPortalRowStatus, ref List<AEGroup> lsAEGroup)
        {
            bool bolReturn = false;
            AEGroup objQTACAEGroup = new AEGroup();
            clsPortalAEGroup objPortalAEGroup = new clsPortalAEGroup();
            DORVAVO.Datasets.Extended.dstxPortalAEGroup.vwPortalAEGroupDataTable dt = new DORVAVO.Datasets.Extended.dstxPortalAEGroup.vwPortalAEGroupDataTable();

            // When this returns false, dt is not converted and lsAEGroup keeps the empty list the
            // caller passed in.
            if (objPortalAEGroup.GetPortalAEGroupRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dt))
            {
                lsAEGroup = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dt.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalAEGroup.vwPortalAEGroupRow>(), objQTACAEGroup.GetType(), true).Cast<AEGroup>().ToList();
                bolReturn = true;
            }

            return bolReturn;
        }
        /// <summary>
        /// Posts or puts AEGroup objects to the AEGroup endpoint, with the same success rule as
        /// SubmitAdditionDeductions: transport success plus a validation result of exactly SUCCESS.
        /// </summary>
        private bool SubmitAEGroups(int intFKSoftwareSubmittingUser, PortalRowStatus enmPortalRowStatus, List<AEGroup> lsAEGroup, ref List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool bolReturn = false;
            string strURL = clsWebApi.GetAPIURI() + "AEGroup";
            string strJSONResponse = "";
            string strValidationResult = "";

            // Example: CreateAEGroups passes SendAndCreate, so this sends a POST; UpdateAEGroups
            // passes SendAndUpdate, so this sends a PUT.
            if (clsWebApi.SubmitObjectToPortal(lsAEGroup, intFKSoftwareSubmittingUser, strURL, (enmPortalRowStatus == PortalRowStatus.SendAndCreate ? Action.POST : Action.PUT), ref strJSONResponse, ref strValidationResult, ref lsBLLMessage))
            {
                clsResultResponse objResultResponse1 = JsonConvert.DeserializeObject<clsResultResponse>(strJSONResponse);

                lsResults = objResultResponse1.lsResult;

                // If the portal accepted the request but validation was not SUCCESS, this returns
                // false. The caller then skips ProcessAEGroupResults for the whole batch.
                if (strValidationResult == "SUCCESS")
                {
                    bolReturn = true;
                }
            }

            return bolReturn;
        }
        #endregion

        #region private Department
        /// <summary>
        /// Uses the create flow for Department rows: fetch SendAndCreate rows for the company, POST
        /// them, then hand the results to clsPortalDepartment.
        /// </summary>
        private bool CreateDepartments(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<Department> lsDepartment = new List<Department>();
            clsPortalDepartment objPortalDepartment = new clsPortalDepartment();
            List<clsResult> lsResults = new List<clsResult>();

            // Nothing pending for this company is reported as success without calling the portal.
            if (GetDepartments(intPKCompany, PortalRowStatus.SendAndCreate, ref lsDepartment) == false)
            {
                return true;
            }

            if (SubmitDepartments(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndCreate, lsDepartment, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            // Messages produced while processing are added through the same lsBLLMessage reference
            // used by the submit step.
            objPortalDepartment.ProcessDepartmentResults(lsResults, ref lsBLLMessage);

            return true;
        }
        /// <summary>
        /// This is the SendAndUpdate counterpart of CreateDepartments; the status choice makes
        /// SubmitDepartments use PUT.
        /// </summary>
        private bool UpdateDepartments(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<Department> lsDepartment = new List<Department>();
            clsPortalDepartment objPortalDepartment = new clsPortalDepartment();
            List<clsResult> lsResults = new List<clsResult>();

            if (GetDepartments(intPKCompany, PortalRowStatus.SendAndUpdate, ref lsDepartment) == false)
            {
                return true;
            }

            if (SubmitDepartments(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndUpdate, lsDepartment, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            objPortalDepartment.ProcessDepartmentResults(lsResults, ref lsBLLMessage);

            return true;
        }
        /// <summary>
        /// Loads Department rows for one company and status and maps them onto Department objects.
        /// It returns false when the query reports nothing to load.
        /// </summary>
        private bool GetDepartments(int intPKCompany, PortalRowStatus enmPortalRowStatus, ref List<Department> lsDepartment)
        {
            bool bolReturn = false;
            Department objQTACDepartment = new Department();
            clsPortalDepartment objPortalDepartment = new clsPortalDepartment();
            DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentDataTable dt = new DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentDataTable();

            // The company key and status are both passed to the query, so rows of other companies
            // or other statuses are not picked up here.
            if (objPortalDepartment.GetPortalDepartmentRowsPendingUploadByCompany(enmPortalRowStatus, intPKCompany, ref dt))
            {
                lsDepartment = clsConversion.PopulateObjectListFromDataTable((System.Data.DataTable)dt.CopyToDataTable<DORVAVO.Datasets.Extended.dstxPortalDepartment.vwPortalDepartmentRow>(), objQTACDepartment.GetType(), true).Cast<Department>().ToList();
                bolReturn = true;
            }

            return bolReturn;
        }
        /// <summary>
        /// Sends Department objects to the Department endpoint and returns the deserialized per-row
        /// results. It is true only when the transport call succeeds and the validation result
        /// equals SUCCESS.
        /// </summary>
        private bool SubmitDepartments(int intFKSoftwareSubmittingUser, PortalRowStatus enmPortalRowStatus, List<Department> lsDepartment, ref List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool bolReturn = false;
            string strURL = clsWebApi.GetAPIURI() + "Department";
            string strJSONResponse = "";
            string strValidationResult = "";

            // Any status other than SendAndCreate is sent as PUT, so passing an unexpected status
            // would still produce an update request.
            if (clsWebApi.SubmitObjectToPortal(lsDepartment, intFKSoftwareSubmittingUser, strURL, (enmPortalRowStatus == PortalRowStatus.SendAndCreate ? Action.POST : Action.PUT), ref strJSONResponse, ref strValidationResult, ref lsBLLMessage))
            {
                clsResultResponse objResultResponse1 = JsonConvert.DeserializeObject<clsResultResponse>(strJSONResponse);

                lsResults = objResultResponse1.lsResult;

                // The comparison is exact, so a differently cased or padded validation value
                // counts as failure.
                if (strValidationResult == "SUCCESS")
                {
                    bolReturn = true;
                }
            }

            return bolReturn;
        }
        #endregion

        #region private Division
        /// <summary>
        /// Uses the create flow for Division rows: fetch SendAndCreate rows for the company, submit
        /// them as a POST, then hand the results to clsPortalDivision.
        /// </summary>
        private bool CreateDivisions(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<Division> lsDivision = new List<Division>();
            clsPortalDivision objPortalDivision = new clsPortalDivision();
            List<clsResult> lsResults = new List<clsResult>();

            // A company with no Division rows to create gets a true result and no portal call.
            if (GetDivisions(intPKCompany, PortalRowStatus.SendAndCreate, ref lsDivision) == false)
            {
                return true;
            }

            // A false result here skips ProcessDivisionResults and discards whatever results the
            // submit obtained.
            if (SubmitDivisions(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndCreate, lsDivision, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            // The results list passed here is the one the submit step replaced with the portal's
            // deserialized response.
            objPortalDivision.ProcessDivisionResults(lsResults, ref lsBLLMessage);

            return true;
        }
        /// <summary>
        /// This is the SendAndUpdate counterpart of CreateDivisions; the status choice makes the
        /// submit use PUT.
        /// </summary>
        private bool UpdateDivisions(int intPKCompany, int intFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsBLLMessage)
        {
            List<Division> lsDivision = new List<Division>();
            clsPortalDivision objPortalDivision = new clsPortalDivision();
            List<clsResult> lsResults = new List<clsResult>();

            // As in the create path, nothing pending is treated as success.
            if (GetDivisions(intPKCompany, PortalRowStatus.SendAndUpdate, ref lsDivision) == false)
            {
                return true;
            }

            // Update failures are reported the same way as create failures, by returning false
            // before any results are processed.
            if (SubmitDivisions(intFKSoftwareSubmittingUser, PortalRowStatus.SendAndUpdate, lsDivision, ref lsResults, ref lsBLLMessage) == false)
            {
                return false;
            }

            // Processing runs only after a fully successful update submission; lsBLLMessage keeps
            // messages from both the submit and the processing steps.
            objPortalDivision.ProcessDivisionResults(lsResults, ref lsBLLMessage);

            return true;
        }
        #endregion
    }
}
