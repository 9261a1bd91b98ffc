/*
 * Sends payroll report requests to the portal's web API and turns the portal's reply into messages
 * on the caller's list. Each Create method builds an endpoint from clsWebApi.GetAPIURI, posts a
 * list through clsWebApi.SubmitObjectToPortal, and then reads the status string that call returns
 * alongside the JSON result body. The two upload methods first collect employee ids from local
 * data. The P45 path marks each leaver on the portal through clsSync before releasing P45s, and
 * the P60 path sends every active employee of a company. Exceptions that reach these methods are
 * rethrown to the caller, while outcomes the portal reports come back as a bool plus messages.
 */
using Newtonsoft.Json;
using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Complex;
using BRASAVEL.Classes.WebAPI.Responses;
using DORVAVO.Datasets.Standard;
using GalneRen.WebResponse;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;

namespace CyteFen
{
  public class clsPortalReport
  {
    /// <summary>
    /// Posts the report list to the Report endpoint. When the portal status is anything other than
    /// SUCCESS, it returns false and adds one error message whose text comes from the first entry
    /// of the deserialised result list.
    /// </summary>
    public bool CreatePortalReport(List<BRASAVEL.Classes.WebAPI.Standard.Report> lsReport, int intFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      bool blnResult = true;

      string strDataReceived = "";

      string strPortalSubmissionStatus = "";

      string strAPIURI = "";

      BRASAVEL.clsPortalPay objPortalPay = new BRASAVEL.clsPortalPay();

      try
      {
        strAPIURI = clsWebApi.GetAPIURI() + "Report/";

        // The status string is only inspected when the submit call returns true, which happens
        // once the response carried an X-API-STATUS header.
        if (clsWebApi.SubmitObjectToPortal(lsReport, intFKUser, strAPIURI,
          GalneRen.WebResponse.Enums.Action.POST, ref strDataReceived, ref strPortalSubmissionStatus, ref rlsMessage))
        {
          clsResultResponse result = JsonConvert.DeserializeObject<clsResultResponse>(strDataReceived);

          if (strPortalSubmissionStatus != "SUCCESS")
          {
            rlsMessage.Add(new clsBLLMessage("Report Upload Error", "", result.lsResult[0].strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
            blnResult = false;
          }
        }
      }
      catch (System.Net.WebException webEx)
      {
        blnResult = false;
        throw (webEx);
      }
      catch (System.Exception ex)
      {
        blnResult = false;
        throw (ex);
      } // Try Catch

      return blnResult;
    } // public bool CreatePortalReport

    /// <summary>
    /// Releases P45s for the given employee ids. The intTaxYear query value is a fixed literal in
    /// the URI string, so it is the same on every call.
    /// </summary>
    public bool CreateP45Report(List<int> lsWFKEmployee, int intFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      bool blnResult = true;
      string strDataReceived = "";
      string strPortalSubmissionStatus = "";
      string strAPIURI = "";

      try
      {
        strAPIURI = clsWebApi.GetAPIURI() + "P45/ReleaseP45?intTaxYear=1718";

        if (clsWebApi.SubmitObjectToPortal(lsWFKEmployee, intFKUser, strAPIURI,
         GalneRen.WebResponse.Enums.Action.POST, ref strDataReceived, ref strPortalSubmissionStatus, ref rlsMessage))
        {
          clsResultResponse result = JsonConvert.DeserializeObject<clsResultResponse>(strDataReceived);

          // FAILED reports the first result's message and returns false. PARTIAL adds one message
          // per record whose status is Failed and returns false. SUCCESS adds one information
          // message, and any other status leaves the result true with no message. Example: PARTIAL
          // with three records of which one failed adds one error message and returns false.
          if (strPortalSubmissionStatus == "FAILED")
          {
            rlsMessage.Add(new clsBLLMessage("P45 Upload Error", "", result.lsResult[0].strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
            blnResult = false;
          }
          else if (strPortalSubmissionStatus == "PARTIAL")
          {
            // Look for BLL Error
            foreach (BRASAVEL.Classes.WebAPI.Responses.clsResult objItem in result.lsResult)
            {
              if (objItem.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
              {
                rlsMessage.Add(new clsBLLMessage("P45 Upload Error", "", objItem.strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
              }
            }

            blnResult = false;
          }
          else if (strPortalSubmissionStatus == "SUCCESS")
          {
            rlsMessage.Add(new clsBLLMessage("P45 uploaded successfully.", BRASAVEL.clsEnum.enmMessageType.Information));
          }
        }
      }
      catch (System.Net.WebException webEx)
      {
        blnResult = false;
        throw (webEx);
      }
      catch (System.Exception ex)
      {
        blnResult = false;
        throw (ex);
      } // Try Catch

      return blnResult;
    } // public bool CreateP45Report

    /// <summary>
    /// Throws unless every id is positive, then fetches the company's leavers for the tax period
    /// and pay frequency. With rows returned, leavers are first set to leaver on the portal, and
    /// only if that succeeds are their ids sent to CreateP45Report; a failure there returns false
    /// before any P45 is released.
    /// </summary>
    public bool UploadP45sToPortalByCompanyForTaxPeriod(int intFKCompany, int intTaxPeriod, int intFKLUPayFrequency, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
    {
      if (intFKCompany <= 0)
      {
        throw new ArgumentNullException("Company ID is null.");
      } // If intFKCompany

      if ((intTaxPeriod <= 0))
      {
        throw new ArgumentNullException("Tax period is null.");
      } // If intTaxPeriod

      if ((intFKLUPayFrequency <= 0))
      {
        throw new ArgumentNullException("Pay Frequency ID is null.");
      } // If intFKLUPayFrequency

      if ((vlngFKSoftwareSubmittingUser <= 0))
      {
        throw new ArgumentNullException("User ID is null.");
      } // If vlngFKSoftwareSubmittingUser

      bool blnSuccessful = true;
      CyteFen.Complex.clsSync objClsSync = new CyteFen.Complex.clsSync();
      dstEmployee.tblEmployeeDataTable dtGetRows = new dstEmployee.tblEmployeeDataTable();
      BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();
      List<Int32> lsWPKEmployee = new List<int>();
      List<EmployeeLeaver> lsEmployeeLeaver = new List<EmployeeLeaver>();

      // If the lookup returns true but finds no rows, nothing is sent and the method returns true
      // without adding a message.
      if (objEmployee.GetLeaversInPayPeriodByCompany(intFKCompany, intTaxPeriod, intFKLUPayFrequency, ref dtGetRows) == true)
      {
        if (dtGetRows.Rows.Count > 0)
        {
          lsEmployeeLeaver = GetEmployeeLeaverListFromDataTable(dtGetRows);

          if ((objClsSync.SetEmployeeToLeaverOnPortal(lsEmployeeLeaver, vlngFKSoftwareSubmittingUser, ref rlsMessages) == false))
          {
            return false;
          }

          lsWPKEmployee = GetWPKListFromDataTable(dtGetRows);

          blnSuccessful = CreateP45Report(lsWPKEmployee, vlngFKSoftwareSubmittingUser, ref rlsMessages);
        }// If .Rows.Count > 0 Then
      }
      else
      {
        // The information message is only added when no error is already in the list, so an error
        // reported by the failed lookup is not followed by a nothing-to-submit note.
        if ((rlsMessages.Where<BRASAVEL.clsBLLMessage>(m => m.MessageType == BRASAVEL.clsEnum.enmMessageType.Error).Count()) == 0)
        {
          rlsMessages.Add(new clsBLLMessage("No P45s to submit for this period.", BRASAVEL.clsEnum.enmMessageType.Information));
        }
      } // If objEmployee.GetLeaversInPayPeriodByCompany Else

      return blnSuccessful;
    } // public bool UploadP45sToPortalByCompanyForTaxPeriod


    /// <summary>
    /// Collects lngWPKEmployee from each row in table order, cast to Int32. Duplicates are kept, an
    /// empty table gives an empty list, and a null table throws.
    /// </summary>
    private List<Int32> GetWPKListFromDataTable(dstEmployee.tblEmployeeDataTable dtEmployee)
    {
      if (dtEmployee == null)
      {
        throw new ArgumentNullException("Datatable is null.");
      }

      List<Int32> lsWPKEmployees = new List<int>();

      foreach (dstEmployee.tblEmployeeRow drThis in dtEmployee.Rows)
      {
        lsWPKEmployees.Add((Int32)drThis.lngWPKEmployee);
      } // For

      return lsWPKEmployees;
    } // private List<Int32> GetWPKListFromDataTable(dstEmployee.tblEmployeeDataTable dtEmployee)

    /// <summary>
    /// Builds one EmployeeLeaver per row holding the employee id and leave date, the list shape
    /// that SetEmployeeToLeaverOnPortal takes. A null table throws.
    /// </summary>
    private List<EmployeeLeaver> GetEmployeeLeaverListFromDataTable(dstEmployee.tblEmployeeDataTable dtEmployee)
    {
      if (dtEmployee == null)
      {
        throw new ArgumentNullException("Datatable is null.");
      }

      EmployeeLeaver objEmployeeLeaver = new EmployeeLeaver();
      List<EmployeeLeaver> lsEmployee = new List<EmployeeLeaver>();

      foreach (dstEmployee.tblEmployeeRow drThis in dtEmployee.Rows)
      {
        objEmployeeLeaver = new EmployeeLeaver();
        objEmployeeLeaver.lngWPKEmployee = (Int32)drThis.lngWPKEmployee;
        objEmployeeLeaver.dtmLeaveDate = drThis.dtmLeaveDate;

        lsEmployee.Add(objEmployeeLeaver);
      } // For

      return lsEmployee;
    } // private List<EmployeeLeaver> GetEmployeeLeaverListFromDataTable(dstEmployee.tblEmployeeDataTable dtEmployee)

    /// <summary>
    /// Follows the same pattern as the P45 upload but with no tax period and no leaver step: all
    /// active employees of the company are fetched and their ids sent to CreateP60Report. A
    /// successful lookup with no rows returns true silently, and a failed lookup adds the
    /// information message only if no error is already listed.
    /// </summary>
    public bool UploadP60sToPortalByCompanyForTaxPeriod(int intFKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
    {
      if (intFKCompany <= 0)
      {
        throw new ArgumentNullException("Company ID is null.");
      } // If intFKCompany

      if ((vlngFKSoftwareSubmittingUser <= 0))
      {
        throw new ArgumentNullException("User ID is null.");
      } // If vlngFKSoftwareSubmittingUser

      bool blnSuccessful = true;
      CyteFen.Complex.clsSync objClsSync = new CyteFen.Complex.clsSync();
      dstEmployee.tblEmployeeDataTable dtGetRows = new dstEmployee.tblEmployeeDataTable();
      BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();
      List<Int32> lsWPKEmployee = new List<int>();
      List<EmployeeLeaver> lsEmployeeLeaver = new List<EmployeeLeaver>();

      if (objEmployee.GetRowsByFKCompanyFilterActiveEmployees(intFKCompany, ref dtGetRows) == true)
      {
        if (dtGetRows.Rows.Count > 0)
        {
          lsWPKEmployee = GetWPKListFromDataTable(dtGetRows);

          blnSuccessful = CreateP60Report(intFKCompany, lsWPKEmployee, vlngFKSoftwareSubmittingUser, ref rlsMessages);
        }            
      }
      else
      {
        if ((rlsMessages.Where<BRASAVEL.clsBLLMessage>(m => m.MessageType == BRASAVEL.clsEnum.enmMessageType.Error).Count()) == 0)
        {
          rlsMessages.Add(new clsBLLMessage("No P60s to submit for this company.", BRASAVEL.clsEnum.enmMessageType.Information));
        }
      } // If objEmployee.GetRowsByFKCompanyFilterActiveEmployees Else

      return blnSuccessful;
    } // public bool UploadP60sToPortalByCompanyForTaxPeriod(int intFKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)

    /// <summary>
    /// Releases P60s for one company, with the company id in the path; for example, 42 gives
    /// P60s/Release/Company/42 followed by the fixed tax year query. Unlike CreateP45Report, any
    /// status other than SUCCESS or PARTIAL counts as a failure, including unexpected values.
    /// </summary>
    public bool CreateP60Report(int intWPKCompany, List<int> lsWFKEmployee, int intFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      bool blnResult = true;
      string strDataReceived = "";
      string strPortalSubmissionStatus = "";
      string strAPIURI = "";

      try
      {
        strAPIURI = clsWebApi.GetAPIURI() + "P60s/Release/Company/" + intWPKCompany.ToString() + "?intTaxYear=1718";

        if (clsWebApi.SubmitObjectToPortal(lsWFKEmployee, intFKUser, strAPIURI,
         GalneRen.WebResponse.Enums.Action.POST, ref strDataReceived, ref strPortalSubmissionStatus, ref rlsMessage))
        {
          clsResultResponse result = JsonConvert.DeserializeObject<clsResultResponse>(strDataReceived);

          if (strPortalSubmissionStatus != "SUCCESS" && strPortalSubmissionStatus != "PARTIAL")
          {
            rlsMessage.Add(new clsBLLMessage("P60 Upload Error", "", result.lsResult[0].strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
            blnResult = false;
          }
          else if (strPortalSubmissionStatus == "PARTIAL")
          {
            // Look for BLL Error
            foreach (BRASAVEL.Classes.WebAPI.Responses.clsResult objItem in result.lsResult)
            {
              if (objItem.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
              {
                rlsMessage.Add(new clsBLLMessage("P60 Upload Error", "", objItem.strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
              }
            }

            // PARTIAL returns false even when some records went through; only the records marked
            // Failed produce messages.
            blnResult = false;
          }
          else
          {
            rlsMessage.Add(new clsBLLMessage("P60s uploaded successfully.", BRASAVEL.clsEnum.enmMessageType.Information));
          }
        }
      }
      catch (System.Net.WebException webEx)
      {
        blnResult = false;
        throw (webEx);
      }
      catch (System.Exception ex)
      {
        blnResult = false;
        throw (ex);
      } // Try Catch

      return blnResult;
    } // public bool CreateP60Report
  } // public class clsPortalReport
} // namespace CyteFen
