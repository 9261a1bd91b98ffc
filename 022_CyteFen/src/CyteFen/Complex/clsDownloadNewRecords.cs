/*
 * Downloads new company, employee and child-entity records from the remote portal, parks each one
 * as serialised XML in a local temp-new-record table, and later imports or rejects those parked
 * rows. Each download batch fetches JSON, stores temp rows through SaveTempNewRecord, collects one
 * NewRecordsKeysAndSyncState entry per stored record, and PUTs that list back through
 * UpdateListOfKeysAndSyncStateInPortal. Import dispatches each temp row on its entity name,
 * rebuilds local rows with local keys cleared and foreign keys resolved from web keys, saves them,
 * and writes the new local key back to the temp row. Rejection sends the keys held in the stored
 * XML and then marks the rows rejected locally.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Newtonsoft.Json;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Serialization;

using CyteFenEnums = GalneRen.Portal.Enums;
using QTACDALTable = DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable;

namespace CyteFen.Complex
{
  #region clsDownloadNewRecords class

  /// <summary>
  /// Holds no fields of its own; every method creates the BRASAVEL helpers and lists it needs, so
  /// results do not depend on which instance is used or on earlier calls, apart from what those
  /// helpers have stored in the database.
  /// </summary>
  public class clsDownloadNewRecords
  {
    #region Nested class: NewRecordsKeysAndSyncSate

    /// <summary>
    /// One entry in the batch PUT to the portal: the entity name, its web key, the local key it
    /// received (0 when there is none yet), the temp-row key (0 when the entry did not come from a
    /// temp row, which UpdateSyncProcessStateInLocalDB then skips), and the row and sync states to
    /// record.
    /// </summary>
    public class NewRecordsKeysAndSyncState
    {
      private string _strEntity;
      /// <summary>
      /// Web keys are long here while local keys are int; the import paths cast web keys to int
      /// before passing them in, and the download-to-temp paths pass 0 for the local key.
      /// </summary>
      private long _lngWebPrimaryKey;
      private int _intLocalPrimaryKey;
      private int _lngPKTempNewRecord;
      private CyteFenEnums.RowState _lngenmRowState;
      private CyteFenEnums.RowSyncState _lngenmRowSyncState;

      public string strEntity
      {
        get { return _strEntity; }
        set { _strEntity = value; }
      }

      public long lngWebPrimaryKey
      {
        get { return _lngWebPrimaryKey; }
        set { _lngWebPrimaryKey = value; }
      }

      public int lngLocalPrimaryKey
      {
        get { return _intLocalPrimaryKey; }
        set { _intLocalPrimaryKey = value; }
      }

      public int lngPKTempNewRecord
      {
        get { return _lngPKTempNewRecord; }
        set { _lngPKTempNewRecord = value; }
      }

      public CyteFenEnums.RowState lngenmRowState
      {
        get { return _lngenmRowState; }
        set { _lngenmRowState = value; }
      }

      public CyteFenEnums.RowSyncState lngenmRowSyncState
      {
        get { return _lngenmRowSyncState; }
        set { _lngenmRowSyncState = value; }
      }
    }

    #endregion

    #region Process

    /// <summary>
    /// Imports each temp row the user accepted, in table order, through ProcessTempNewRecord. A row
    /// that imports is marked Processed and then given update state Accept through
    /// UpdateLocalState; a row that fails, including one whose entity name the switch does not
    /// know, is not touched here. The returned flag is the result of the single portal PUT at the
    /// end, which is false when no row produced any entry, because the list is then empty.
    /// </summary>
    public bool ProcessAcceptedTempNewRecord(int lngFKUser, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable dtTempNewRecord, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        // Shared by every row in the loop; each import appends entries for the records it managed
        // to save, even when that row as a whole then reports failure, so the portal can hear
        // about a partly imported company.
        List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();
        BRASAVEL.clsTempNewRecord objTempNewRecord = new BRASAVEL.clsTempNewRecord();
        bool blnSuccess = false;

        foreach (DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord in dtTempNewRecord)
        {
          // ProcessTempNewRecord rethrows any exception, so one bad row ends the loop and the
          // portal update below is not sent for rows already imported in this call.
          if(ProcessTempNewRecord(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage))
          {
            // UpdateLocalState sets process state Processed again after the update state; this
            // first call marks the row even if the update-state write then fails.
            objTempNewRecord.UpdateTempNewRecordProcessState(drTempNewRecord.lngPKTempNewRecord, GalneRen.Payroll.Enums.SyncProcessState.Processed);
            blnSuccess = UpdateLocalState(drTempNewRecord.lngPKTempNewRecord, GalneRen.Payroll.Enums.SyncState.Accept);
          }
        }

        // Sends the keys of everything imported, with local keys filled in, to the portal in one
        // call.
        blnSuccess = UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);

          return blnSuccess;
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Builds the portal list for rows the user rejected without touching local business tables.
    /// Company and Employee rows hold a whole object graph in strXMLData, so their XML is expanded
    /// into one entry per nested record; every other entity contributes one entry built straight
    /// from the temp row. Only if the portal call succeeds are all rows given update state Reject
    /// and process state Processed locally; otherwise false is returned and local rows are left as
    /// they were.
    /// </summary>
    public bool ProcessRejectedTempNewRecords(int lngFKUser, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable dtTempNewRecord, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();
        BRASAVEL.clsTempNewRecord objTempNewRecord = new BRASAVEL.clsTempNewRecord();
        bool blnSuccess = false;

        foreach (DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord in dtTempNewRecord)
        {
          // The entity-name comparisons are exact and case-sensitive; a row named "company" would
          // fall to the else branch and be sent as a single entry instead of being expanded.
          if (drTempNewRecord.strEntityName == "Company")
          {
            BuildNewRecordsAndSyncStateListFromComplexCompanyModel(drTempNewRecord.strXMLData, ref lsNewRecordsKeysAndSyncState);
          }
          else if (drTempNewRecord.strEntityName == "Employee")
          {
            BuildNewRecordsAndSyncStateListFromComplexEmployeeModel(drTempNewRecord.strXMLData, ref lsNewRecordsKeysAndSyncState);
          }
          else
          {
            // Entries built from the row carry its lngPKTempNewRecord, unlike the expanded Company
            // and Employee entries above, which all use 0.
            AddToNewRecordsRowSyncStateList(drTempNewRecord, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
          }
        }

        // An empty table gives an empty list, which makes the portal call return false, so in that
        // case nothing is marked rejected and false is returned.
        if (UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage))
        {
          blnSuccess = SetLocalStateToRejected(dtTempNewRecord);
        }

        return blnSuccess;
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Deserialises the CompanyComplete graph stored in a rejected company's temp row and appends a
    /// Reject/Processed entry for the company, its single company setting, each child list and each
    /// employee followed by that employee's pension funds. Local keys are taken from the XML as the
    /// portal supplied them, except the company setting, which is sent with 0; every entry here has
    /// temp key 0.
    /// </summary>
    private void BuildNewRecordsAndSyncStateListFromComplexCompanyModel(string strXMLData, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState)
    {
      try
      {
        BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
        BRASAVEL.Classes.WebAPI.Complex.CompanyComplete objComplete = new BRASAVEL.Classes.WebAPI.Complex.CompanyComplete();

        // The type passed here must match the type SaveTempNewRecord serialised for a "Company"
        // row, which is the whole CompanyComplete, not a plain Company.
        objComplete = (BRASAVEL.Classes.WebAPI.Complex.CompanyComplete)GalneRen.clsWeb.DeserialiseXMLStringToObject
          (strXMLData, typeof(BRASAVEL.Classes.WebAPI.Complex.CompanyComplete));

        //Company table
        AddToNewRecordsRowSyncStateList("Company", objComplete.Company.lngPKCompany, objComplete.Company.lngWPKCompany, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);

        //CompanySetting table
        AddToNewRecordsRowSyncStateList("CompanySetting", 0, objComplete.CompanySetting.lngWPKCompanySetting, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);

        // AEGroup table
        foreach (BRASAVEL.Classes.WebAPI.Standard.AEGroup objAEGroup in objComplete.AEGroups)
        {
          AddToNewRecordsRowSyncStateList("AEGroup", objAEGroup.lngPKAEGroup, objAEGroup.lngWPKAEGroup, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // PaymentSource table
        foreach (BRASAVEL.Classes.WebAPI.Standard.PaymentSource objPaymentSource in objComplete.PaymentSources)
        {
          AddToNewRecordsRowSyncStateList("PaymentSource", objPaymentSource.lngPKPaymentSource, objPaymentSource.lngWPKPaymentSource, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // Division table
        foreach (BRASAVEL.Classes.WebAPI.Standard.Division objDivision in objComplete.Divisions)
        {
          AddToNewRecordsRowSyncStateList("Division", objDivision.lngPKDivision, objDivision.lngWPKDivision, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // Department table
        foreach (BRASAVEL.Classes.WebAPI.Standard.Department objDepartment in objComplete.Departments)
        {
          AddToNewRecordsRowSyncStateList("Department", objDepartment.lngPKDepartment, objDepartment.lngWPKDepartment, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // Location table
        foreach (BRASAVEL.Classes.WebAPI.Standard.Location objLocation in objComplete.Locations)
        {
          AddToNewRecordsRowSyncStateList("Location", objLocation.lngPKLocation, objLocation.lngWPKLocation, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // EOYTotal table
        foreach (BRASAVEL.Classes.WebAPI.Standard.EOYTotal objEOYTotal in objComplete.EOYTotals)
        {
          AddToNewRecordsRowSyncStateList("EOYTotal", objEOYTotal.lngPKEOYTotal, objEOYTotal.lngWPKEOYTotal, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // AdditionDeductions table
        foreach (BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction objAdditionDeduction in objComplete.AdditionDeductions)
        {
          AddToNewRecordsRowSyncStateList("AdditionDeduction", objAdditionDeduction.lngPKAdditionDeduction, objAdditionDeduction.lngWPKAdditionDeduction, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // PensionFund table
        foreach (BRASAVEL.Classes.WebAPI.Standard.PensionFund objPensionFund in objComplete.PensionFunds)
        {
          AddToNewRecordsRowSyncStateList("PensionFund", objPensionFund.lngPKPensionFund, objPensionFund.lngWPKPensionFund, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

        // EmployeeComplete
        foreach (BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete objEmployee in objComplete.Employees)
        {
          // Each employee's pension funds follow directly after that employee's own entry, so the
          // list interleaves employees and their funds rather than grouping all funds at the end.
          AddToNewRecordsRowSyncStateList("Employee", objEmployee.Employee.lngPKEmployee, objEmployee.Employee.lngWPKEmployee, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);

          // PensionFund table
          foreach (BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmpPensionFund in objEmployee.EmployeePensionFunds)
          {
            AddToNewRecordsRowSyncStateList("EmployeePensionFund", objEmpPensionFund.lngPKEmployeePensionFund, objEmpPensionFund.lngWPKEmployeePensionFund, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
          }

        }

      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Same expansion as for a company, but for an EmployeeComplete: one entry for the employee
    /// followed by one per employee pension fund, all Reject/Processed with temp key 0 and local
    /// keys read from the XML.
    /// </summary>
    private void BuildNewRecordsAndSyncStateListFromComplexEmployeeModel(string strXMLData, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState)
    {
      try
      {
        BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();
        BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete objComplete = new BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete();

        objComplete = (BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete)GalneRen.clsWeb.DeserialiseXMLStringToObject
          (strXMLData, typeof(BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete));

        // EmployeeComplete
        AddToNewRecordsRowSyncStateList("Employee", objComplete.Employee.lngPKEmployee, objComplete.Employee.lngWPKEmployee, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);

        // PensionFund table
        foreach (BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmpPensionFund in objComplete.EmployeePensionFunds)
        {
          AddToNewRecordsRowSyncStateList("EmployeePensionFund", objEmpPensionFund.lngPKEmployeePensionFund, objEmpPensionFund.lngWPKEmployeePensionFund, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Processed, ref lsNewRecordsKeysAndSyncState);
        }

      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Marks every temp row in the table as rejected, continuing past failures so one bad row does
    /// not stop the rest, and returns false if any row's update failed. With an empty table the
    /// loop does nothing and true is returned.
    /// </summary>
    private bool SetLocalStateToRejected(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable dtTempNewRecord)
    {
      try
      {
        bool blnSuccess = true;

        foreach (DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord in dtTempNewRecord)
        {
          // UpdateLocalState marks the row Processed only after setting the update state, so a
          // true here means both writes succeeded for this row.
          if (!UpdateLocalState(drTempNewRecord.lngPKTempNewRecord, GalneRen.Payroll.Enums.SyncState.Reject))
          {
            blnSuccess = false;
          }
        }

        return blnSuccess;
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Writes the update state first and only then sets process state Processed; if the first write
    /// fails, the second is skipped and false is returned, so this method never leaves a row
    /// Processed without its new update state.
    /// </summary>
    private bool UpdateLocalState(int lngPKTempNewRecord, GalneRen.Payroll.Enums.SyncState lngenmSyncState)
    {
      try
      {
        BRASAVEL.clsTempNewRecord objTempNewRecord = new BRASAVEL.clsTempNewRecord();
        bool blnSuccess = false;

        if (objTempNewRecord.UpdateNewRecordUpdateState(lngPKTempNewRecord, lngenmSyncState))
        {
          blnSuccess = objTempNewRecord.UpdateTempNewRecordProcessState(lngPKTempNewRecord, GalneRen.Payroll.Enums.SyncProcessState.Processed);
        }

        return blnSuccess;
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    #endregion


    #region Download new records from remote Portal database

    /// <summary>
    /// Runs a full download for the user: first the cleanup of leftover processed temp rows, then
    /// companies, employees and remaining child entities, each fetched and acknowledged to the
    /// portal separately. A WebException inside one fetch is added to rlsMessage and the next fetch
    /// still runs; any other exception propagates and stops the sequence.
    /// </summary>
    public void RetrieveNewRecordsFromPortal(int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        // Zero or negative user keys are refused before any portal or database work; the exception
        // type is ArgumentNullException even though the value is an int.
        if (lngFKUser <= 0) { throw new System.ArgumentNullException("User key is null."); }

        // Not all temp new records are fully processed. E.g. a record could not be written
        // to the local database because of primary foreign key failure.
        // If temp new records have been processed and there are unprocessed records, set state to 'Reject'.
        if (CleanUpTempNewRecordsAlreadyProcessed(lngFKUser, ref rlsMessage) == false) { return; }

        // Each Retrieve call builds and sends its own key list, so a failure in a later fetch does
        // not undo the temp rows or portal acknowledgements of an earlier one.
        RetrieveNewCompanyComplete(lngFKUser, ref rlsMessage);
        RetrieveNewEmployeeComplete(lngFKUser, ref rlsMessage);
        RetrieveRemainingNewChildentityRecords(lngFKUser, ref rlsMessage);
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Downloads just one company's employees and child entities, identified by the company's web
    /// key, which is appended to each request as the WFK query parameter. No company graph is
    /// fetched here. The download is skipped when the company is already flagged as migrated for
    /// portal synchronisation.
    /// </summary>
    public void RetrieveNewRecordsFromPortalByCompany(int lngWFKCompany, int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        if (lngFKUser <= 0) { throw new System.ArgumentNullException("User key is null."); }

        // Not all temp new records are fully processed. E.g. a record could not be written
        // to the local database because of primary foreign key failure.
        // If temp new records have been processed and there are unprocessed records, set state to 'Reject'.
        if (CleanUpTempNewRecordsAlreadyProcessed(lngFKUser, ref rlsMessage) == false) { return;}
        // The cleanup above has already run when this check ends the method, so leftover processed
        // rows are still reported even for a migrated company.
        if (BRASAVEL.clsCompany.IsCompanyAlreadyMigratedForPortalSynchronise(lngWFKCompany, ref rlsMessage) == true) { return; }

        RetrieveNewEmployeeComplete(lngWFKCompany, lngFKUser, ref rlsMessage);
        RetrieveRemainingNewChildentityRecords(lngWFKCompany, lngFKUser, ref rlsMessage);
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Finds temp rows whose process state is Processed, reports each to the portal with sync state
    /// Reject and row state Active, carrying the row's own local and temp keys, and when the portal
    /// accepts, writes process state Processed to those same rows. It returns true when there were
    /// no such rows and false when a local process-state write fails, which makes both download
    /// entry points stop before fetching anything.
    /// </summary>
    private bool CleanUpTempNewRecordsAlreadyProcessed(int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        bool blnSuccess = true;
        BRASAVEL.clsTempNewRecord objTempNewRecord = new BRASAVEL.clsTempNewRecord();
        clsDownloadNewRecords objDownload = new clsDownloadNewRecords();
        List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();
        DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable dtTempNewRecord = new DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable();

        // Get already processed - to set sync state to 'Rejected'
        if (objTempNewRecord.GetRowsByEnumProcessState((int)GalneRen.Payroll.Enums.SyncProcessState.Processed, ref dtTempNewRecord))
        {
          foreach (DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord in dtTempNewRecord)
          {
            AddToNewRecordsRowSyncStateList(drTempNewRecord, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }

        // With an empty list the portal step returns false without making a call, the local write
        // is skipped, and blnSuccess keeps its initial true.
        if (UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage))
        {
          // Update local state
          blnSuccess = UpdateSyncProcessStateInLocalDB(lsNewRecordsKeysAndSyncState, GalneRen.Payroll.Enums.SyncProcessState.Processed, ref rlsMessage);
        }

          return blnSuccess;
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// GETs the list of new company graphs as JSON, stores one temp row per company and PUTs the
    /// Downloaded keys back. An empty response string skips both steps. A WebException during the
    /// fetch becomes an Error message; deserialisation and database errors propagate to the caller.
    /// </summary>
    private void RetrieveNewCompanyComplete(int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        string strObject = "";
        string strAPI = "";
        strAPI = CyteFen.clsWebApi.GetAPIURI() + "/Company/GetComplete";

        try
        {
          BRASAVEL.clsBLLMessage objMessage = new BRASAVEL.clsBLLMessage();
          List<BRASAVEL.clsBLLMessage> columnNames = new List<BRASAVEL.clsBLLMessage>();
          List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();

          CyteFen.clsWebApi.ReturnObjectFromPortal(ref strObject, lngFKUser, strAPI, GalneRen.WebResponse.Enums.Action.GET, ref rlsMessage);

          // strObject starts as "" and is only replaced if ReturnObjectFromPortal sets it, so a
          // call that yields nothing leaves Length at 0 and nothing is saved or sent.
          if (strObject.Length > 0)
          {
            // The response must be a JSON array; each element becomes one CompanyComplete with its
            // nested child lists and employees.
            List<BRASAVEL.Classes.WebAPI.Complex.CompanyComplete> lsNewCompanys = JsonConvert.DeserializeObject<List<BRASAVEL.Classes.WebAPI.Complex.CompanyComplete>>(strObject);
            // Only companies whose temp row was saved add entries to the list, so the portal is
            // told about stored downloads only.
            SaveCompanyCompleteToTempNewRecord(lsNewCompanys, ref lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
            UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
          }
        }
        catch (System.Net.WebException exc)
        {
          rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "",
            exc.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Same fetch, save and acknowledge cycle as the company download, for new employees across all
    /// companies; each employee graph becomes one temp row tagged with the employee's company web
    /// key.
    /// </summary>
    private void RetrieveNewEmployeeComplete(int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        string strObject = "";
        string strAPI = "";
        strAPI = CyteFen.clsWebApi.GetAPIURI() + "/Employee/GetComplete";

        try
        {
          BRASAVEL.clsBLLMessage objMessage = new BRASAVEL.clsBLLMessage();
          List<BRASAVEL.clsBLLMessage> columnNames = new List<BRASAVEL.clsBLLMessage>();
          List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();

          CyteFen.clsWebApi.ReturnObjectFromPortal(ref strObject, lngFKUser, strAPI, GalneRen.WebResponse.Enums.Action.GET, ref rlsMessage);

          if (strObject.Length > 0)
          {
            List<BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete> lsNewEmployees = JsonConvert.DeserializeObject<List<BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete>>(strObject);
            SaveEmployeeCompleteToTempNewRecord(lsNewEmployees, ref lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
            UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
          }
        }
        catch (System.Net.WebException exc)
        {
          rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "",
            exc.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Company-scoped variant: the web company key is appended as a query value, e.g. 42 gives a
    /// request ending in /Employee/GetCompleteByWFKCompany?WFK=42.
    /// </summary>
    private void RetrieveNewEmployeeComplete(int lngWFKCompany, int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        string strObject = "";
        string strAPI = "";
        strAPI = CyteFen.clsWebApi.GetAPIURI() + "/Employee/GetCompleteByWFKCompany?WFK=" + lngWFKCompany.ToString();

        try
        {
          BRASAVEL.clsBLLMessage objMessage = new BRASAVEL.clsBLLMessage();
          List<BRASAVEL.clsBLLMessage> columnNames = new List<BRASAVEL.clsBLLMessage>();
          List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();

          CyteFen.clsWebApi.ReturnObjectFromPortal(ref strObject, lngFKUser, strAPI, GalneRen.WebResponse.Enums.Action.GET, ref rlsMessage);

          if (strObject.Length > 0)
          {
            List<BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete> lsNewEmployees = JsonConvert.DeserializeObject<List<BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete>>(strObject);
            SaveEmployeeCompleteToTempNewRecord(lsNewEmployees, ref lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
            UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
          }
        }
        catch (System.Net.WebException exc)
        {
          rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "",
            exc.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Fetches every other new child entity as one ChildEntityComplete object rather than a list,
    /// stores each contained record as its own temp row through
    /// SaveChildEntityCompleteToTempNewRecord, and then acknowledges the saved ones to the portal.
    /// A WebException during the fetch becomes an Error message.
    /// </summary>
    private void RetrieveRemainingNewChildentityRecords(int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        string strObject = "";
        string strAPI = "";
        strAPI = CyteFen.clsWebApi.GetAPIURI() + "Company/GetAllNewChildEntities";
        BRASAVEL.clsBLLMessage objMessage = new BRASAVEL.clsBLLMessage();
        List<BRASAVEL.clsBLLMessage> columnNames = new List<BRASAVEL.clsBLLMessage>();
        List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();

        try
        {
          CyteFen.clsWebApi.ReturnObjectFromPortal(ref strObject, lngFKUser, strAPI, GalneRen.WebResponse.Enums.Action.GET, ref rlsMessage);

          if (strObject.Length > 0)
          {
            // The child-entity endpoint returns a single object whose properties are lists, one
            // per entity type, so it is deserialised as ChildEntityComplete rather than as a list.
            BRASAVEL.Classes.WebAPI.Complex.ChildEntityComplete objChildEntityComplete = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Complex.ChildEntityComplete>(strObject);
            SaveChildEntityCompleteToTempNewRecord(objChildEntityComplete, ref lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
            UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
          }
        }
        catch (System.Net.WebException exc)
        {
          rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "",
            exc.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Same as the overload above, with the request limited by the WFK query parameter to one web
    /// company key.
    /// </summary>
    private void RetrieveRemainingNewChildentityRecords(int lngWFKCompany, int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      try
      {
        string strObject = "";
        string strAPI = "";
        strAPI = CyteFen.clsWebApi.GetAPIURI() + "Company/GetAllNewChildEntities?WFK=" + lngWFKCompany.ToString();
        BRASAVEL.clsBLLMessage objMessage = new BRASAVEL.clsBLLMessage();
        List<BRASAVEL.clsBLLMessage> columnNames = new List<BRASAVEL.clsBLLMessage>();
        List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState = new List<NewRecordsKeysAndSyncState>();

        try
        {
          CyteFen.clsWebApi.ReturnObjectFromPortal(ref strObject, lngFKUser, strAPI, GalneRen.WebResponse.Enums.Action.GET, ref rlsMessage);

          if (strObject.Length > 0)
          {
            BRASAVEL.Classes.WebAPI.Complex.ChildEntityComplete objChildEntityComplete = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Complex.ChildEntityComplete>(strObject);
            SaveChildEntityCompleteToTempNewRecord(objChildEntityComplete, ref lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
            UpdateListOfKeysAndSyncStateInPortal(lsNewRecordsKeysAndSyncState, lngFKUser, ref rlsMessage);
          }
        }
        catch (System.Net.WebException exc)
        {
          rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "",
            exc.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    #endregion

    #region Update downloaded records to DownloadState = 2 (GalneRen.Portal.Enums.DownloadState.FinishedDownload) in Portal

    /// <summary>
    /// PUTs the whole key list to the portal's UpdateKeysAndSyncState endpoint and returns true
    /// only when the submit succeeds and the response text is exactly "SUCCESS". It returns false
    /// without a call for an empty list, false with an Error message for any other response text or
    /// a WebException, and false when the submit reports failure. Other exceptions propagate.
    /// </summary>
    private bool UpdateListOfKeysAndSyncStateInPortal(List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, int lngFKUser, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      bool blnSuccess = true;

      try
      {
        string strObject = "";
        string strResponse = "";
        string strAPI = "";
        strAPI = CyteFen.clsWebApi.GetAPIURI() + ("UpdateKeysAndSyncState");
        BRASAVEL.clsBLLMessage objMessage = new BRASAVEL.clsBLLMessage();
        List<BRASAVEL.clsBLLMessage> columnNames = new List<BRASAVEL.clsBLLMessage>();

        try
        {
          // If there are no records to update don't go any further.
          if (lsNewRecordsKeysAndSyncState.Count == 0) { return false; }

          if (CyteFen.clsWebApi.SubmitObjectToPortal(lsNewRecordsKeysAndSyncState, lngFKUser, strAPI, GalneRen.WebResponse.Enums.Action.PUT, ref strObject, ref strResponse, ref rlsMessage))
          {
            // The comparison is exact and case-sensitive; a response of "Success", or "SUCCESS"
            // with a trailing space, counts as failure.
            if (strResponse != "SUCCESS")
            {
              rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", "Failed to update portal with record's download state.", BRASAVEL.clsEnum.enmMessageType.Error));
              blnSuccess = false;
            }
          }
          else { blnSuccess = false; }
        }
        catch (System.Net.WebException exc)
        {
          rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "",
            exc.Message, BRASAVEL.clsEnum.enmMessageType.Error));

          blnSuccess = false;
        }

          return blnSuccess;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw;
      }
    }

    #endregion


    #region Save downloaded records to temp table ready for import

    /// <summary>
    /// Saves every record in the child-entity bundle to the temp table, one row per record, all
    /// tagged with the same downloading user name looked up once. Each Save call appends
    /// Downloaded/Active entries only for the rows it stored, so the shared list ends up grouped by
    /// entity type. A list property that is null would throw a NullReferenceException when its
    /// foreach starts.
    /// </summary>
    private void SaveChildEntityCompleteToTempNewRecord(BRASAVEL.Classes.WebAPI.Complex.ChildEntityComplete ObjChildEntityComplete, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, int lngFKUser, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      try
      {
        BRASAVEL.Classes.WebAPI.Standard.Company objNewCompany = new BRASAVEL.Classes.WebAPI.Standard.Company();
        NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new NewRecordsKeysAndSyncState();
        string strDownloadedByUser = "";
        strDownloadedByUser = BRASAVEL.clsUser.GetUserNamebyPKUser(lngFKUser);

        // Company settings are stored first and employee pension funds last; this is also the
        // order in which their entries reach the portal list.
        SaveCompanySettingsToTempNewRecord(ObjChildEntityComplete.CompanySettings, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SaveAEGroupsToTempNewRecord(ObjChildEntityComplete.AEGroups, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SaveDivisionsToTempNewRecord(ObjChildEntityComplete.Divisions, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SaveDepartmentsToTempNewRecord(ObjChildEntityComplete.Departments, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SaveLocationsToTempNewRecord(ObjChildEntityComplete.Locations, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SaveEOYTotalsToTempNewRecord(ObjChildEntityComplete.EOYTotals, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SaveAdditionDeductionsToTempNewRecord(ObjChildEntityComplete.AdditionDeductions, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SavePaymentSourcesToTempNewRecord(ObjChildEntityComplete.PaymentSources, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SavePensionFundsToTempNewRecord(ObjChildEntityComplete.PensionFunds, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
        SaveEmployeePensionFundsToTempNewRecord(ObjChildEntityComplete.EmployeePensionFunds, strDownloadedByUser, ref lsNewRecordsKeysAndSyncState, ref lsMessage);
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Stores each downloaded company graph as a single temp row (entity "Company", described by
    /// its name) whose XML holds the whole graph, then, only if that row saved, queues a
    /// Downloaded/Active entry for the company and for every nested record. The nested records get
    /// no temp rows of their own; they are imported later from the company's XML by
    /// CopyTempNewRecordCompanyComplete. A company whose temp row fails contributes no entries at
    /// all.
    /// </summary>
    private void SaveCompanyCompleteToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Complex.CompanyComplete> lsCompanyComplete, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, int lngFKUser, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      try
      {
        BRASAVEL.Classes.WebAPI.Standard.Company objNewCompany = new BRASAVEL.Classes.WebAPI.Standard.Company();
        NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new NewRecordsKeysAndSyncState();
        string strDownloadedByUser = "";
        strDownloadedByUser = BRASAVEL.clsUser.GetUserNamebyPKUser(lngFKUser);

        foreach (BRASAVEL.Classes.WebAPI.Complex.CompanyComplete objComplete in lsCompanyComplete)
        {
          // The company's own web key is passed both as the record key and as the lngWPKCompany
          // tag of the temp row.
          if (SaveTempNewRecord(objComplete.Company.lngWPKCompany, strDownloadedByUser, "Company", objComplete.Company.strCompanyName, "", objComplete, objComplete.Company.lngWPKCompany, ref lsMessage))
          {
            // Company table
            AddToNewRecordsRowSyncStateList("Company", 0, objComplete.Company.lngWPKCompany, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);

            // CompanySetting table
            AddToNewRecordsRowSyncStateList("CompanySetting", 0, objComplete.CompanySetting.lngWPKCompanySetting, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);

            // AdditionDeductions table
            foreach (BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction objAdditionDeduction in objComplete.AdditionDeductions)
            {
              AddToNewRecordsRowSyncStateList("AdditionDeduction", 0, objAdditionDeduction.lngWPKAdditionDeduction, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // AEGroup table
            foreach (BRASAVEL.Classes.WebAPI.Standard.AEGroup objAEGroup in objComplete.AEGroups)
            {
              AddToNewRecordsRowSyncStateList("AEGroup", 0, objAEGroup.lngWPKAEGroup, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // Division table
            foreach (BRASAVEL.Classes.WebAPI.Standard.Division objDivision in objComplete.Divisions)
            {
              AddToNewRecordsRowSyncStateList("Division", 0, objDivision.lngWPKDivision, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // Department table
            foreach (BRASAVEL.Classes.WebAPI.Standard.Department objDepartment in objComplete.Departments)
            {
              AddToNewRecordsRowSyncStateList("Department", 0, objDepartment.lngWPKDepartment, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // EOYTotal table
            foreach (BRASAVEL.Classes.WebAPI.Standard.EOYTotal objEOYTotal in objComplete.EOYTotals)
            {
              AddToNewRecordsRowSyncStateList("EOYTotal", 0, objEOYTotal.lngWPKEOYTotal, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // Location table
            foreach (BRASAVEL.Classes.WebAPI.Standard.Location objLocation in objComplete.Locations)
            {
              AddToNewRecordsRowSyncStateList("Location", 0, objLocation.lngWPKLocation, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // PaymentSource table
            foreach (BRASAVEL.Classes.WebAPI.Standard.PaymentSource objPaymentSource in objComplete.PaymentSources)
            {
              AddToNewRecordsRowSyncStateList("PaymentSource", 0, objPaymentSource.lngWPKPaymentSource, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // PensionFund table
            foreach (BRASAVEL.Classes.WebAPI.Standard.PensionFund objPensionFund in objComplete.PensionFunds)
            {
              AddToNewRecordsRowSyncStateList("PensionFund", 0, objPensionFund.lngWPKPensionFund, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }

            // EmployeeComplete
            foreach (BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete objEmployee in objComplete.Employees)
            {
              // Employees are queued here although only the company's temp row exists; at import
              // they are saved from the company XML by SaveEmployees.
              AddToNewRecordsRowSyncStateList("Employee", 0, objEmployee.Employee.lngWPKEmployee, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);

              // PensionFund table
              foreach (BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmpPensionFund in objEmployee.EmployeePensionFunds)
              {
                AddToNewRecordsRowSyncStateList("EmployeePensionFund", 0, objEmpPensionFund.lngWPKEmployeePensionFund, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
              }
            }
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Stores each employee graph as one temp row described as surname, a space, then forenames,
    /// e.g. surname "S" and forenames "F" give "S F". The row's company tag comes from the
    /// employee's lngWFKCompany. When the row saves, the employee and each of its pension funds are
    /// queued as Downloaded/Active.
    /// </summary>
    private void SaveEmployeeCompleteToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete> lsEmployeeComplete, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, int lngFKUser, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      try
      {
        BRASAVEL.Classes.WebAPI.Standard.Company objNewCompany = new BRASAVEL.Classes.WebAPI.Standard.Company();
        NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new NewRecordsKeysAndSyncState();
        string strDownloadedByUser = "";
        strDownloadedByUser = BRASAVEL.clsUser.GetUserNamebyPKUser(lngFKUser);

        foreach (BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete objComplete in lsEmployeeComplete)
        {
          // The whole EmployeeComplete, pension funds included, is serialised into this one row,
          // which CopyTempNewRecordEmployeeComplete later reads back.
          if (SaveTempNewRecord(objComplete.Employee.lngWPKEmployee, strDownloadedByUser, "Employee", objComplete.Employee.strSurname + " " + objComplete.Employee.strForenames, "", objComplete, objComplete.Employee.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("Employee", 0, objComplete.Employee.lngWPKEmployee, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);

            // EmployeePensionFund
            foreach (BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmpPensionFund in objComplete.EmployeePensionFunds)
            {
              AddToNewRecordsRowSyncStateList("EmployeePensionFund", 0, objEmpPensionFund.lngWPKEmployeePensionFund, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Stores plain Company objects without child lists, one temp row each, keyed and tagged by the
    /// company's own web key, and queues a Downloaded/Active entry for each saved row.
    /// </summary>
    private void SaveCompanysToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.Company> lsCompanys, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.Company newCompany in lsCompanys)
        {
          if (SaveTempNewRecord(newCompany.lngWPKCompany, strDownloadedByUser, "Company", newCompany.strCompanyName, "", newCompany, newCompany.lngWPKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("Company", 0, newCompany.lngWPKCompany, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Same as the employee graph save but for plain Employee objects, so only the employee itself
    /// is queued. Being public, it takes the downloading user name from the caller instead of
    /// looking it up.
    /// </summary>
    public void SaveEmployeesToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.Employee> lsEmployees, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.Employee newEmployee in lsEmployees)
        {
          if (SaveTempNewRecord(newEmployee.lngWPKEmployee, strDownloadedByUser, "Employee", newEmployee.strSurname + " " + newEmployee.strForenames, "", newEmployee, newEmployee.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("Employee", 0, newEmployee.lngWPKEmployee, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Stores each employee pension fund as its own temp row, described by its scheme reference.
    /// Its related description and company tag both come from the employee's web key;
    /// GetWPKCompanyFromEmployeeWPK reads the local employee table, so a fund whose employee is not
    /// stored locally is tagged with company 0.
    /// </summary>
    private void SaveEmployeePensionFundsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> lsEmployeePensionFunds, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";
      int lngWPKCompany = 0;

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmployeePensionFund in lsEmployeePensionFunds)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetEmployeeRelatedEntityDescription(objEmployeePensionFund.lngWFKEmployee);
          // Two lookups run per fund, so a list of n funds costs n description lookups and n
          // employee queries.
          lngWPKCompany = GetWPKCompanyFromEmployeeWPK(objEmployeePensionFund.lngWFKEmployee);

          if (SaveTempNewRecord(objEmployeePensionFund.lngWPKEmployeePensionFund, strDownloadedByUser, "EmployeePensionFund", objEmployeePensionFund.strEmployeeSchemeRef, strRelatedEntityDescription, objEmployeePensionFund, lngWPKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("EmployeePensionFund", 0, objEmployeePensionFund.lngWPKEmployeePensionFund, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Maps an employee's web key to that employee's company web key using the local employee
    /// table. It returns 0 when the lookup reports failure or finds no row, and uses the first row
    /// when several match.
    /// </summary>
    private int GetWPKCompanyFromEmployeeWPK(int lngWPKEmployee)
    {
      BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
      int lngWPKCompany = 0;

      if (objEmployee.GetRowsByWPKEmployee(lngWPKEmployee, ref dtEmployee) == true)
      {
        if (dtEmployee.Rows.Count > 0)
        {
          // The stored company key is cast to int; callers treat the initial 0 as the not-found
          // value.
          lngWPKCompany = (int)dtEmployee[0].lngWFKCompany;
        }
      }

      return lngWPKCompany;
    }

    /// <summary>
    /// Pension funds, payment sources, addition/deductions, company settings, AE groups, divisions,
    /// departments, locations and EOY totals all follow one pattern here: for each record, fetch a
    /// related description from its company web key, save a temp row tagged with that company key,
    /// and queue a Downloaded/Active entry only when the save succeeded. A failed save is reported
    /// only through whatever SaveRow adds to the message list.
    /// </summary>
    private void SavePensionFundsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.PensionFund> lsPensionFunds, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.PensionFund objPensionFund in lsPensionFunds)
        {
          // The description lookup runs once per item, so records of the same company repeat the
          // same lookup.
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objPensionFund.lngWFKCompany);

          if (SaveTempNewRecord(objPensionFund.lngWPKPensionFund, strDownloadedByUser, "PensionFund", objPensionFund.strPensionFundName, strRelatedEntityDescription, objPensionFund, objPensionFund.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("PensionFund", 0, objPensionFund.lngWPKPensionFund, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Payment sources are described by strPaymentSource; otherwise this matches the pension fund
    /// save above.
    /// </summary>
    private void SavePaymentSourcesToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource> lsPaymentSources, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.PaymentSource objPaymentSource in lsPaymentSources)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objPaymentSource.lngWFKCompany);

          if (SaveTempNewRecord(objPaymentSource.lngWPKPaymentSource, strDownloadedByUser, "PaymentSource", objPaymentSource.strPaymentSource, strRelatedEntityDescription, objPaymentSource, objPaymentSource.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("PaymentSource", 0, objPaymentSource.lngWPKPaymentSource, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Addition/deductions are described by strDescription; otherwise this matches the pension fund
    /// save above.
    /// </summary>
    private void SaveAdditionDeductionsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction> lsAdditionDeductions, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction objAdditionDeduction in lsAdditionDeductions)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objAdditionDeduction.lngWFKCompany);

          if (SaveTempNewRecord(objAdditionDeduction.lngWPKAdditionDeduction, strDownloadedByUser, "AdditionDeduction", objAdditionDeduction.strDescription, strRelatedEntityDescription, objAdditionDeduction, objAdditionDeduction.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("AdditionDeduction", 0, objAdditionDeduction.lngWPKAdditionDeduction, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Every company setting row gets the fixed description "Company Setting", so settings are told
    /// apart in the temp table only by their related company description and web key.
    /// </summary>
    private void SaveCompanySettingsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.CompanySetting> lsCompanySettings, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.CompanySetting objCompanySetting in lsCompanySettings)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objCompanySetting.lngWFKCompany);

          if (SaveTempNewRecord(objCompanySetting.lngWPKCompanySetting, strDownloadedByUser, "CompanySetting", "Company Setting", strRelatedEntityDescription, objCompanySetting, objCompanySetting.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("CompanySetting", 0, objCompanySetting.lngWPKCompanySetting, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// AE groups are described by strAEGroup; otherwise this matches the pension fund save above.
    /// </summary>
    private void SaveAEGroupsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.AEGroup> lsAEGroups, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.AEGroup objAEGroup in lsAEGroups)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objAEGroup.lngWFKCompany);

          if (SaveTempNewRecord(objAEGroup.lngWPKAEGroup, strDownloadedByUser, "AEGroup", objAEGroup.strAEGroup, strRelatedEntityDescription, objAEGroup, objAEGroup.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("AEGroup", 0, objAEGroup.lngWPKAEGroup, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Divisions are described by strDivisionName; otherwise this matches the pension fund save
    /// above.
    /// </summary>
    private void SaveDivisionsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.Division> lsDivisions, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.Division objDivision in lsDivisions)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objDivision.lngWFKCompany);

          if (SaveTempNewRecord(objDivision.lngWPKDivision, strDownloadedByUser, "Division", objDivision.strDivisionName, strRelatedEntityDescription, objDivision, objDivision.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("Division", 0, objDivision.lngWPKDivision, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Departments are described by strDepartmentName; otherwise this matches the pension fund save
    /// above.
    /// </summary>
    private void SaveDepartmentsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.Department> lsDepartments, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.Department objDepartment in lsDepartments)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objDepartment.lngWFKCompany);

          if (SaveTempNewRecord(objDepartment.lngWPKDepartment, strDownloadedByUser, "Department", objDepartment.strDepartmentName, strRelatedEntityDescription, objDepartment, objDepartment.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("Department", 0, objDepartment.lngWPKDepartment, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// Locations are described by strLocationName; otherwise this matches the pension fund save
    /// above.
    /// </summary>
    private void SaveLocationsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.Location> lsLocations, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.Location objLocation in lsLocations)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objLocation.lngWFKCompany);

          if (SaveTempNewRecord(objLocation.lngWPKLocation, strDownloadedByUser, "Location", objLocation.strLocationName, strRelatedEntityDescription, objLocation, objLocation.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("Location", 0, objLocation.lngWPKLocation, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    /// <summary>
    /// EOY totals have no name field, so the month number is used as the description.
    /// </summary>
    private void SaveEOYTotalsToTempNewRecord(List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal> lsEOYTotals, string strDownloadedByUser, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      string strRelatedEntityDescription = "";

      try
      {
        foreach (BRASAVEL.Classes.WebAPI.Standard.EOYTotal objEOYTotal in lsEOYTotals)
        {
          strRelatedEntityDescription = BRASAVEL.clsTempNewRecord.GetCompanyRelatedEntityDescription(objEOYTotal.lngWFKCompany);

          // Convert.ToString gives the plain number, e.g. lngMonthNumber 4 is stored as "4".
          if (SaveTempNewRecord(objEOYTotal.lngWPKEOYTotal, strDownloadedByUser, "EOYTotal", Convert.ToString(objEOYTotal.lngMonthNumber), strRelatedEntityDescription, objEOYTotal, objEOYTotal.lngWFKCompany, ref lsMessage))
          {
            AddToNewRecordsRowSyncStateList("EOYTotal", 0, objEOYTotal.lngWPKEOYTotal, 0, CyteFenEnums.RowSyncState.Downloaded, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
        }
      }
      catch (Exception exc)
      {
        throw;
      }
    }

    #region Save and get temp new record

    /// <summary>
    /// Writes one pending record: the web key, who downloaded it, the entity name that
    /// ProcessTempNewRecord later switches on, the display descriptions, the whole object
    /// serialised to XML, the local download time and the company tag. Returns SaveRow's result;
    /// any exception is rethrown.
    /// </summary>
    private bool SaveTempNewRecord(long lngWebPrimaryKey, string strDownloadedByUser, string strEntityName, string strEntityDescription, string strRelatedEntityDescription, object objEntity, int lngWPKCompany, ref List<BRASAVEL.clsBLLMessage> lsMessage)
    {
      bool blnSuccess = false;
      BRASAVEL.clsTempNewRecord objTempNewRecord = new BRASAVEL.clsTempNewRecord();
      int intPKInserted = 0;

      try
      {
        DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable dtTempNewRecord = new DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable();
        DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord;
        // NewRow gives a detached row shaped by the typed table; it is never added to
        // dtTempNewRecord, so SaveRow receives it on its own.
        drTempNewRecord = (DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow)dtTempNewRecord.NewRow();

        drTempNewRecord.lngWebPrimaryKey = lngWebPrimaryKey;
        drTempNewRecord.strDownloadedByUser = strDownloadedByUser;
        drTempNewRecord.strEntityName = strEntityName;
        drTempNewRecord.strEntityDescription = strEntityDescription;
        drTempNewRecord.strRelatedEntityDescription = strRelatedEntityDescription;
        // The serialised type must be the one the import path deserialises for this entity name,
        // e.g. a CompanyComplete for "Company" and a plain AEGroup for "AEGroup".
        drTempNewRecord.strXMLData = GalneRen.clsWeb.SerialiseObjectToXMLString(objEntity);
        // DateTime.Now is local machine time, not UTC.
        drTempNewRecord.dtmDownloaded = DateTime.Now;
        // Both states start at None; the accept and reject paths later move them on, and the
        // cleanup step picks up rows whose process state has become Processed.
        drTempNewRecord.lngenmUpdateState = (int)GalneRen.Payroll.Enums.SyncState.None;
        drTempNewRecord.lngenmProcessState = (int)GalneRen.Payroll.Enums.SyncProcessState.None;
        drTempNewRecord.lngWPKCompany = lngWPKCompany;
        // intPKInserted receives the new temp-row key but is not read afterwards; the Downloaded
        // entries queued by the callers carry temp key 0 instead.
        blnSuccess = objTempNewRecord.SaveRow(drTempNewRecord, ref intPKInserted, ref lsMessage);
      }
      catch (Exception exc)
      {
        throw;
      }

      return blnSuccess;
    }

    #endregion

    #endregion

    #region AddToNewRecordsRowSyncStateList

    /// <summary>
    /// Appends one entry built from explicit values. A new object is added on every call, even for
    /// a key already in the list, so repeated calls produce duplicate entries in the batch sent to
    /// the portal.
    /// </summary>
    private void AddToNewRecordsRowSyncStateList(string strEntity, int lngLocalPrimaryKey, long lngWebPrimaryKey, int lngPKTempNewRecord, CyteFenEnums.RowSyncState lngenmRowSyncState, CyteFenEnums.RowState lngenmRowState, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState)
    {
      NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new NewRecordsKeysAndSyncState();

      objNewRecordsKeysAndSyncState.strEntity = strEntity;
      objNewRecordsKeysAndSyncState.lngWebPrimaryKey = lngWebPrimaryKey;
      objNewRecordsKeysAndSyncState.lngLocalPrimaryKey = lngLocalPrimaryKey;
      objNewRecordsKeysAndSyncState.lngPKTempNewRecord = lngPKTempNewRecord;
      objNewRecordsKeysAndSyncState.lngenmRowSyncState = lngenmRowSyncState;
      objNewRecordsKeysAndSyncState.lngenmRowState = lngenmRowState;

      lsNewRecordsKeysAndSyncState.Add(objNewRecordsKeysAndSyncState);
    }

    /// <summary>
    /// Overload that takes the entity name and all three keys from a temp row, so the entry can
    /// later be matched back to that row through lngPKTempNewRecord.
    /// </summary>
    private void AddToNewRecordsRowSyncStateList(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, CyteFenEnums.RowSyncState lngenmRowSyncState, CyteFenEnums.RowState lngenmRowState, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState)
    {
      NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new NewRecordsKeysAndSyncState();

      objNewRecordsKeysAndSyncState.strEntity = drTempNewRecord.strEntityName;
      objNewRecordsKeysAndSyncState.lngWebPrimaryKey = drTempNewRecord.lngWebPrimaryKey;
      objNewRecordsKeysAndSyncState.lngLocalPrimaryKey = drTempNewRecord.lngLocalPrimaryKey;
      objNewRecordsKeysAndSyncState.lngPKTempNewRecord = drTempNewRecord.lngPKTempNewRecord;
      objNewRecordsKeysAndSyncState.lngenmRowSyncState = lngenmRowSyncState;
      objNewRecordsKeysAndSyncState.lngenmRowState = lngenmRowState;

      lsNewRecordsKeysAndSyncState.Add(objNewRecordsKeysAndSyncState);
    }

    #endregion

    #region Private import routines

    /// <summary>
    /// Imports one temp row by dispatching on its entity name to the matching reader, each of which
    /// deserialises strXMLData, saves local rows and appends entries to the key list. On success an
    /// Information message naming the entity and its description is added. Exceptions propagate to
    /// the caller.
    /// </summary>
    private bool ProcessTempNewRecord(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      bool blnSuccess = false;

      try
      {
        // Case labels are matched exactly and there is no default, so an unknown name, or
        // "employee" in a different case, falls through with blnSuccess still false and no
        // message.
        switch (drTempNewRecord.strEntityName)
        {
          case "Company":
            // Company and Employee rows carry whole graphs and go through the Copy...Complete
            // methods; every other name holds a single serialised record.
            blnSuccess = CopyTempNewRecordCompanyComplete(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "CompanySetting":
            blnSuccess = ReadCompanySettingFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "AdditionDeduction":
            blnSuccess = ReadAdditionDeductionFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "AEGroup":
            blnSuccess = ReadAEGroupFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "Division":
            blnSuccess = ReadDivisionFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "Department":
            blnSuccess = ReadDepartmentFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "Location":
            blnSuccess = ReadLocationFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "PaymentSource":
            blnSuccess = ReadPaymentSourceFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "EOYTotal":
            blnSuccess = ReadEOYTotalFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "PensionFund":
            blnSuccess = ReadPensionFundFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "Employee":
            blnSuccess = CopyTempNewRecordEmployeeComplete(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
          case "EmployeePensionFund":
            blnSuccess = ReadEmployeePensionFundFromTempNewRecordAndSave(drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsMessage);
            break;
        }

        if (blnSuccess)
        {
          rlsMessage.Add(new BRASAVEL.clsBLLMessage(drTempNewRecord.strEntityName + " created", "Company???", drTempNewRecord.strEntityName + " (" + drTempNewRecord.strEntityDescription + ") saved successfully.", BRASAVEL.clsEnum.enmMessageType.Information));
        }
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    #region Import element routines

    /// <summary>
    /// Rebuilds a company graph from a temp row and saves it: the company first through
    /// CreateCompanyAndRelatedRecords, then each child list. If the company is not created nothing
    /// else is saved and false is returned. A failing child list sets the result false but the
    /// remaining lists are still saved and the temp row is still linked, so a company can be
    /// imported partially.
    /// </summary>
    private bool CopyTempNewRecordCompanyComplete(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany;
      BRASAVEL.Classes.WebAPI.Complex.CompanyComplete objComplete = new BRASAVEL.Classes.WebAPI.Complex.CompanyComplete();

      try
      {
        // The XML must hold a CompanyComplete, the type SaveCompanyCompleteToTempNewRecord stored
        // for "Company" rows.
        objComplete = (BRASAVEL.Classes.WebAPI.Complex.CompanyComplete)GalneRen.clsWeb.DeserialiseXMLStringToObject
          (drTempNewRecord.strXMLData, typeof(BRASAVEL.Classes.WebAPI.Complex.CompanyComplete));

        // The row leaves here with local key 0; after CreateCompanyAndRelatedRecords,
        // drCompany.lngPKCompany is read as the new local key, so this relies on that call filling
        // the key through the ref.
        drCompany = CopyTempNewRecordToCompanyDataRow(objComplete.Company);

        // AE groups and payment sources are saved before pension funds, whose key setup looks
        // those two up by web key, and the company is created before all of them because every
        // child resolves lngFKCompany from the company's web key.
        if (objCompany.CreateCompanyAndRelatedRecords(ref drCompany, ref rlsBLLMessage))
        {
          // AEGroup
          if (SaveAEGroups(objComplete.AEGroups, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // PaymentSource
          if (SavePaymentSources(objComplete.PaymentSources, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // Division
          if (SaveDivisions(objComplete.Divisions, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // Department
          if (SaveDepartments(objComplete.Departments, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // Location
          if (SaveLocations(objComplete.Locations, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // EOYTotal
          if (SaveEOYTotals(objComplete.EOYTotals, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // AdditionDeductions
          if (SaveAdditionDeductions(objComplete.AdditionDeductions, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // PensionFund
          if (SavePensionFunds(objComplete.PensionFunds, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // EmployeeComplete
          if (SaveEmployees(objComplete.Employees, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }

          // Update tblTempNewRecord.lngLocalPrimaryKey with the new company key.
          UpdateEntityPrimaryKeyInTempNewRecord("Company", drCompany.lngPKCompany, (int)drCompany.lngWPKCompany, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
        }
        else { blnSuccess = false; }
      }
      catch (Exception exc)
      {
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Imports one employee graph: builds the employee row, applies portal value conversion, resets
    /// keys and resolves the company, sets the remaining foreign keys, saves, creates the
    /// pay-history row from the saved employee and then the employee's pension funds. Pension funds
    /// are saved only when pay history succeeds. The temp row is linked whenever the employee row
    /// saved, even if pay history or funds failed, in which case false is returned.
    /// </summary>
    private bool CopyTempNewRecordEmployeeComplete(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee;
      BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete objComplete = new BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete();
      BRASAVEL.clsPayHistory PH = new BRASAVEL.clsPayHistory();

      try
      {
        objComplete = (BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete)GalneRen.clsWeb.DeserialiseXMLStringToObject
          (drTempNewRecord.strXMLData, typeof(BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete));

        drEmployee = CopyTempNewRecordToEmployeeDataRow(objComplete.Employee);

        // The conversion runs on a row whose key is already 0; the key setter after it runs again,
        // so local key, web key and company key come from the setter rather than from the
        // conversion.
        BRASAVEL.clsConversion.ConvertPortalEmployeeValuesToDataRow(objComplete.Employee, ref drEmployee);

        SetEmployeeDataRowKeyValues(objComplete.Employee, ref drEmployee);
        // SetEmployeeForeignKeys can refuse the row before any save; the result is then false and
        // the temp row is not linked.
        if (objEmployee.SetEmployeeForeignKeys(ref drEmployee))
        {
          if (objEmployee.SaveRow(drEmployee, ref intPKInserted, ref rlsBLLMessage))
          {
            // The pay-history row is linked through intPKInserted, the key SaveRow returned for
            // the new employee.
            if (PH.CreatePayHistoryRowFromEmployeeDataRow(intPKInserted, drEmployee, ref rlsBLLMessage)) 
            {
              // EmployeePensionFund
              if (SaveEmployeePensionFunds(objComplete.EmployeePensionFunds, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage) == false) { blnSuccess = false; }
            }
            else { blnSuccess = false; }

            UpdateEntityPrimaryKeyInTempNewRecord("Employee", drEmployee.lngPKEmployee, (int)drEmployee.lngWPKEmployee, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
          }
          else { blnSuccess = false; }
        }
        else { blnSuccess = false; }
      }
      catch (Exception exc)
      {
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Imports a plain Employee, with no nested lists, from a temp row using XmlSerializer
    /// directly. The row gets defaults, then properties copied from the object, then blnQPayMode
    /// true and portal value conversion; keys are reset, foreign keys set, and after a successful
    /// save the new key is written to the temp row and queued with the temp-row key.
    /// </summary>
    private bool CopyTempNewRecordToEmployee(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      BRASAVEL.clsEmployee clsDALEmployee = new BRASAVEL.clsEmployee();
      BRASAVEL.clsCompany clsDALCompany = new BRASAVEL.clsCompany();
      BRASAVEL.clsDepartment clsDALDepartment = new BRASAVEL.clsDepartment();
      BRASAVEL.clsTempNewRecord clsDALTempNewRecord = new BRASAVEL.clsTempNewRecord();
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee;
      BRASAVEL.Classes.WebAPI.Standard.Employee objEmployee = new BRASAVEL.Classes.WebAPI.Standard.Employee();
      BRASAVEL.Classes.WebAPI.Standard.Department objDepartment = new BRASAVEL.Classes.WebAPI.Standard.Department();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();
      int intPKInserted = 0;

      try
      {
        drEmployee = (DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow)dtEmployee.NewRow();
        clsDALEmployee.SetRowDefaults(ref drEmployee);

        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.Employee));

        using (TextReader reader = new StringReader(drTempNewRecord.strXMLData))
        {
          objEmployee = (BRASAVEL.Classes.WebAPI.Standard.Employee)objDeserializer.Deserialize(reader);

          // The property copy happens before the fixed assignments below, so blnQPayMode and the
          // portal status cannot be overwritten by values from the object.
          clsConversion.PopulateDataRowFromObject(drEmployee, objEmployee, true);
          drEmployee.lngenmPortalRowStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
          drEmployee.blnQPayMode = true;

          BRASAVEL.clsConversion.ConvertPortalEmployeeValuesToDataRow(objEmployee, ref drEmployee);
        }

        // Find all keys and set to 0 for new entity.
        SetEmployeeDataRowKeyValues(objEmployee, ref drEmployee);

          if (clsDALEmployee.SetEmployeeForeignKeys(ref drEmployee))
          {
            if (clsDALEmployee.SaveRow(drEmployee, ref intPKInserted, ref rlsBLLMessage))
            {
              // The temp row is updated in memory and then written, so its lngLocalPrimaryKey
              // links the pending record to the employee just created.
              drTempNewRecord.lngLocalPrimaryKey = intPKInserted;
              blnSuccess = clsDALTempNewRecord.UpdateRow(drTempNewRecord, ref rlsBLLMessage);

              AddToNewRecordsRowSyncStateList("Employee", intPKInserted, drEmployee.lngWPKEmployee, drTempNewRecord.lngPKTempNewRecord, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
            }
          }
      }
      catch (Exception exc)
      {
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Returns the concatenated child nodes of every element with the given name, including the
    /// root if it matches. For &lt;a&gt;&lt;b&gt;x&lt;/b&gt;&lt;b&gt;&lt;c/&gt;&lt;/b&gt;&lt;/a&gt;
    /// and name "b" the result is "x&lt;c /&gt;"; a name that matches nothing gives "". The name is
    /// matched with no namespace. Null or empty arguments throw, and malformed XML throws from
    /// XElement.Parse.
    /// </summary>
    private string GetElementAndChildNodesFromXml(string strXML, string strElementName)
    {
      if (string.IsNullOrEmpty(strXML)) { throw new System.ArgumentNullException("XML is null."); }
      if (string.IsNullOrEmpty(strElementName)) { throw new System.ArgumentNullException("Element name is null."); }

      System.Xml.Linq.XElement objXmlDoc = System.Xml.Linq.XElement.Parse(strXML);
      // Nested matches are each returned, so <b><b>x</b></b> with name "b" gives "<b>x</b>x": the
      // outer element's content followed by the inner one's.
      IEnumerable<System.Xml.Linq.XElement> descendants = objXmlDoc.DescendantsAndSelf(strElementName);

      return string.Concat(descendants.Nodes());
    }

    /// <summary>
    /// Fills a detached company row from the downloaded object and only then clears its local key,
    /// so the reset always follows the property copy.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow CopyTempNewRecordToCompanyDataRow(BRASAVEL.Classes.WebAPI.Standard.Company objCompanyDeserialize)
    {
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany;

      try
      {
        drCompany = GetCompanyDataRowFromObject(objCompanyDeserialize);
        SetCompanyDataRowKeyValues(ref drCompany);
      }
      catch (Exception exc) { throw exc; }

      return drCompany;
    }

    /// <summary>
    /// Creates a detached row on a new company table, applies local defaults, then copies the
    /// object's properties, so values from the object can replace the defaults. The two portal
    /// fields are set to 1 afterwards.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow GetCompanyDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.Company objCompanyDeserialize)
    {
      BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtCompany.NewRow();
      drCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtCompany.NewRow();

      objCompany.SetRowDefaults(ref drCompany);

      // Returns row, in case it needs to be added to table.
      drCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)clsConversion.PopulateDataRowFromObject(drCompany, objCompanyDeserialize, true);
      drCompany.lngenmPortalRowStatus = 1;
      drCompany.lngenmPortalSynchronisation = 1;

      return drCompany;
    }

    /// <summary>
    /// Runs after the property copy so the zero key is not overwritten; the two portal assignments
    /// repeat what GetCompanyDataRowFromObject already set.
    /// </summary>
    private void SetCompanyDataRowKeyValues(ref DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany)
    {
      drCompany.lngPKCompany = 0;
      drCompany.lngenmPortalRowStatus = 1;
      drCompany.lngenmPortalSynchronisation = 1;
    }

    /// <summary>
    /// Same two steps as the company version: fill from the object, then clear the local key.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow CopyTempNewRecordToEmployeeDataRow(BRASAVEL.Classes.WebAPI.Standard.Employee objEmployeeDeserialize)
    {
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee;

      try
      {
        drEmployee = GetEmployeeDataRowFromObject(objEmployeeDeserialize);
        SetEmployeeDataRowKeyValues(ref drEmployee);
      }
      catch (Exception exc) { throw exc; }

      return drEmployee;
    }

    /// <summary>
    /// Detached employee row on a throwaway table: defaults first, then the object's properties,
    /// then portal row status 1.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow GetEmployeeDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.Employee objEmployeeDeserialize)
    {
      BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee = (DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow)dtEmployee.NewRow();
      drEmployee = (DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow)dtEmployee.NewRow();

      objEmployee.SetRowDefaults(ref drEmployee);

      // Returns row, in case it needs to be added to table.
      drEmployee = (DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow)clsConversion.PopulateDataRowFromObject(drEmployee, objEmployeeDeserialize, true);
      drEmployee.lngenmPortalRowStatus = 1;

      return drEmployee;
    }

    /// <summary>
    /// This one-argument overload only clears the key and sets the portal status; the two-argument
    /// overload further down also sets the web key, the company key and blnNoPostponement.
    /// </summary>
    private void SetEmployeeDataRowKeyValues(ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee)
    {
      drEmployee.lngPKEmployee = 0;
      drEmployee.lngenmPortalRowStatus = 1;
    }

    /// <summary>
    /// Records the local key an import produced on the temp row and writes the row back, then
    /// queues an entry carrying local key, web key and temp-row key. The entry is added whether or
    /// not the temp-row write succeeds; the return value is only the write's result. The
    /// Save...AndUpdateTempStatus methods and both Complete imports link their temp rows through
    /// here.
    /// </summary>
    private bool UpdateEntityPrimaryKeyInTempNewRecord(string strEntityName, int intPKJustInserted, int intWPK, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      BRASAVEL.clsTempNewRecord objClsTempNewRecord = new BRASAVEL.clsTempNewRecord();

      // Use intPKJustInserted to update tblTempNewRecord.lngLocalPrimaryKey field. For new records.
      drTempNewRecord.lngLocalPrimaryKey = intPKJustInserted;
      blnSuccess = objClsTempNewRecord.UpdateRow(drTempNewRecord, ref rlsBLLMessage);
      // Imported records are sent with sync state Reject and row state Active, the same values the
      // bulk Save... methods use for nested records.
      AddToNewRecordsRowSyncStateList(strEntityName, intPKJustInserted, intWPK, drTempNewRecord.lngPKTempNewRecord, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);

      return blnSuccess;
    }


    /// <summary>
    /// Applies one downloaded company setting to its existing company row, found by the setting's
    /// company web key, and saves it; on success it queues a CompanySetting entry with local key 0
    /// and temp key 0. Throws when the company is not in the local table.
    /// </summary>
    private bool SaveCompanySettings(BRASAVEL.Classes.WebAPI.Standard.CompanySetting objCompanySetting, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany;
      BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();

      // This resolves to the CompanySetting overload, which loads and changes the existing company
      // row rather than building a new one.
      drCompany = GetCompanyDataRowFromObject(objCompanySetting);

      if (objCompany.SaveRow(drCompany, ref intPKInserted, ref rlsBLLMessage))
      {
        AddToNewRecordsRowSyncStateList("CompanySetting", 0, (int)objCompanySetting.lngWPKCompanySetting, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a CompanySetting temp row: the XML becomes an update to the already existing
    /// local company, and the temp row then records the key returned by that save.
    /// </summary>
    private bool ReadCompanySettingFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany;
      BRASAVEL.Classes.WebAPI.Standard.CompanySetting objCompanySettingDeserialize = new BRASAVEL.Classes.WebAPI.Standard.CompanySetting();

      try
      {
        drCompany = CopyCompanySettingXMLToCompanyDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveCompanySettingAndUpdateTempStatus(drCompany, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises a CompanySetting from XML and returns the matching local company row with only
    /// the setting fields replaced. Unlike the other CopyXMLTo... methods it resets no keys; the
    /// returned row is the stored company row.
    /// </summary>
    public DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow CopyCompanySettingXMLToCompanyDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany;
      BRASAVEL.Classes.WebAPI.Standard.CompanySetting objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.CompanySetting();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.CompanySetting));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.CompanySetting)objDeserializer.Deserialize(reader);
        }

        drCompany = GetCompanyDataRowFromObject(objDeSerialise);
      }
      catch (Exception exc) { throw exc; }

      return drCompany;
    }

    /// <summary>
    /// Looks up the company by the setting's lngWFKCompany and overwrites only the portal-access,
    /// release-timing, payslip-type and remittance settings on it; the row returned is the first
    /// one found and stays attached to dtCompany.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow GetCompanyDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.CompanySetting objCompanySettingDeserialize)
    {
      BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)dtCompany.NewRow();

      // With more than one matching company, only the first row is changed.
      objCompany.GetRowsByWPKCompany(objCompanySettingDeserialize.lngWFKCompany, ref dtCompany);

      // NoNullAllowedException signals that the company lookup found nothing; it propagates
      // through ProcessTempNewRecord to the caller and ends that import loop.
      if (dtCompany.Rows.Count == 0) { throw new System.Data.NoNullAllowedException("Company not returned for company setting update."); }

      // Only assign column that are in the setting table. The rest are discarded.
      drCompany = dtCompany[0];
      drCompany.lngenmEmployeePortalAccess = objCompanySettingDeserialize.lngenmEmployeePortalAccess;
      drCompany.lngenmEmployeePayslipReleaseTiming = objCompanySettingDeserialize.lngenmEmployeePayslipReleaseTiming;
      drCompany.lngenmEmployeePayslipReleaseTiming = objCompanySettingDeserialize.lngenmEmployeePayslipReleaseTiming;
      drCompany.lngenmEmployeeP45ReleaseTiming = objCompanySettingDeserialize.lngenmEmployeeP45ReleaseTiming;
      drCompany.lngenmPayslipType = objCompanySettingDeserialize.lngenmPayslipType;
      drCompany.lngenmCompanyPortalAccess = objCompanySettingDeserialize.lngenmCompanyPortalAccess;
      drCompany.lngenmAllowCompanyToSetRemittancePaid = objCompanySettingDeserialize.lngenmAllowCompanyToSetRemittancePaid;

      // This path sets lngenmPortalStatus, while the new-company path sets lngenmPortalRowStatus
      // and lngenmPortalSynchronisation.
      drCompany.lngenmPortalStatus = 1; // Saved

      return drCompany;
    }

    /// <summary>
    /// Saves the updated company row and, only on success, links the temp row under entity
    /// "CompanySetting", using the temp row's own web key cast to int.
    /// </summary>
    private bool SaveCompanySettingAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsCompany clsDALCompany = new BRASAVEL.clsCompany();

      drCompany.lngenmPortalStatus = 1; // Saved

      if (clsDALCompany.SaveRow(drCompany, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("CompanySetting", intPKInserted,(int)drTempNewRecord.lngWebPrimaryKey, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

 
    /// <summary>
    /// Bulk save used by the company import: each AE group is rebuilt as a new local row, linked to
    /// the local company through its web key, and saved; each success queues a Reject/Active entry
    /// with the new local key and temp key 0. A failed save sets the result false but the loop
    /// carries on with the next group.
    /// </summary>
    private bool SaveAEGroups(List<BRASAVEL.Classes.WebAPI.Standard.AEGroup> lsAEGroups, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup;
      BRASAVEL.clsAEGroup objAEGroup = new BRASAVEL.clsAEGroup();

      foreach (BRASAVEL.Classes.WebAPI.Standard.AEGroup newAEGroup in lsAEGroups)
      {
        drAEGroup = GetAEGroupDataRowFromObject(newAEGroup);
        SetAEGroupDataRowKeyValues(newAEGroup, ref drAEGroup);
        // SaveRow returns the new local key through intPKInserted, which the queued entry then
        // carries; a failed save queues nothing for that group.
        if (objAEGroup.SaveRow(drAEGroup, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("AEGroup", intPKInserted, (int)newAEGroup.lngWPKAEGroup, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single AEGroup temp row: XML to a new local row with keys resolved, then
    /// save and link the temp row.
    /// </summary>
    private bool ReadAEGroupFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup;
      BRASAVEL.Classes.WebAPI.Standard.AEGroup objAEGroupDeserialize = new BRASAVEL.Classes.WebAPI.Standard.AEGroup();

      try
      {
        drAEGroup = CopyXMLToAEGroupDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveAEGroupAndUpdateTempStatus(drAEGroup, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises one AEGroup with XmlSerializer and returns a detached local row ready for
    /// saving: defaults, copied properties, local key 0, web key set and company resolved.
    /// Malformed XML, or XML with a different root element, makes XmlSerializer throw
    /// InvalidOperationException.
    /// </summary>
    public DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow CopyXMLToAEGroupDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup;
      BRASAVEL.Classes.WebAPI.Standard.AEGroup objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.AEGroup();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.AEGroup));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.AEGroup)objDeserializer.Deserialize(reader);
        }

        drAEGroup = GetAEGroupDataRowFromObject(objDeSerialise);
        SetAEGroupDataRowKeyValues(objDeSerialise, ref drAEGroup);
      }
      catch (Exception exc) { throw exc; }

      return drAEGroup;
    }

    /// <summary>
    /// Detached row on a throwaway table: defaults first, then the object's properties, then portal
    /// status 1.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow GetAEGroupDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.AEGroup objAEGroupDeserialize)
    {
      BRASAVEL.clsAEGroup objAEGroup = new BRASAVEL.clsAEGroup();
      DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable dtAEGroup = new DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable();
      DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup = (DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)dtAEGroup.NewRow();
      drAEGroup = (DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)dtAEGroup.NewRow();

      objAEGroup.SetRowDefaults(ref drAEGroup);

      // Returns row, in case it needs to be added to table.
      drAEGroup = (DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)clsConversion.PopulateDataRowFromObject(drAEGroup, objAEGroupDeserialize, true);
      drAEGroup.lngenmPortalStatus = 1;

      return drAEGroup;
    }

    /// <summary>
    /// Turns web keys into local ones: the local key is cleared, the web key kept on lngWPKAEGroup,
    /// and lngFKCompany becomes the local key of the company whose web key the group carries, so
    /// the company must already be saved locally for the lookup to find it.
    /// </summary>
    private void SetAEGroupDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.AEGroup objAEGroup, ref DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup)
    {
      BRASAVEL.clsAEGroup objClsDALAEGroup = new BRASAVEL.clsAEGroup();
      drAEGroup.lngPKAEGroup = 0;
      drAEGroup.lngWPKAEGroup = (long)objAEGroup.lngWPKAEGroup;
      drAEGroup.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objAEGroup.lngWFKCompany);
      drAEGroup.lngenmPortalStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the prepared row and, on success, links the temp row. The (int) cast on the web key
    /// runs in the default unchecked context, so a value above 2,147,483,647 would arrive as a
    /// negative number.
    /// </summary>
    private bool SaveAEGroupAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsAEGroup objAEGroup = new BRASAVEL.clsAEGroup();

      drAEGroup.lngenmPortalStatus = 1; // Saved

      if (objAEGroup.SaveRow(drAEGroup, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("AEGroup", intPKInserted, (int)drAEGroup.lngWPKAEGroup, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

 
    /// <summary>
    /// Same pattern as SaveAEGroups, for payment sources, which pension funds and employee pension
    /// funds later resolve by web key.
    /// </summary>
    private bool SavePaymentSources(List<BRASAVEL.Classes.WebAPI.Standard.PaymentSource> lsPaymentSources, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow drPaymentSource;
      BRASAVEL.clsPaymentSource objPaymentSource = new BRASAVEL.clsPaymentSource();

      foreach (BRASAVEL.Classes.WebAPI.Standard.PaymentSource newPaymentSource in lsPaymentSources)
      {
        drPaymentSource = GetPaymentSourceDataRowFromObject(newPaymentSource);
        SetPaymentSourceDataRowKeyValues(newPaymentSource, ref drPaymentSource);
        if (objPaymentSource.SaveRow(drPaymentSource, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("PaymentSource", intPKInserted, (int)newPaymentSource.lngWPKPaymentSource, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single PaymentSource temp row: XML to a new local row with keys resolved,
    /// then save and link the temp row.
    /// </summary>
    private bool ReadPaymentSourceFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow drPaymentSource;
      BRASAVEL.Classes.WebAPI.Standard.PaymentSource objPaymentSourceDeserialize = new BRASAVEL.Classes.WebAPI.Standard.PaymentSource();

      try
      {
        drPaymentSource = CopyXMLToPaymentSourceDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SavePaymentSourceAndUpdateTempStatus(drPaymentSource, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises one PaymentSource and returns a detached row with defaults, copied properties,
    /// local key 0, web key set and company resolved.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow CopyXMLToPaymentSourceDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow drPaymentSource;
      BRASAVEL.Classes.WebAPI.Standard.PaymentSource objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.PaymentSource();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.PaymentSource));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.PaymentSource)objDeserializer.Deserialize(reader);
        }

        drPaymentSource = GetPaymentSourceDataRowFromObject(objDeSerialise);
        SetPaymentSourceDataRowKeyValues(objDeSerialise, ref drPaymentSource);
      }
      catch (Exception exc) { throw exc; }

      return drPaymentSource;
    }

    /// <summary>
    /// Detached row: defaults first, then the object's properties, then portal status 1.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow GetPaymentSourceDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.PaymentSource objPaymentSourceDeserialize)
    {
      BRASAVEL.clsPaymentSource objPaymentSource = new BRASAVEL.clsPaymentSource();
      DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable();
      DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow drPaymentSource = (DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();
      drPaymentSource = (DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();

      objPaymentSource.SetRowDefaults(ref drPaymentSource);

      // Returns row, in case it needs to be added to table.
      drPaymentSource = (DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow)clsConversion.PopulateDataRowFromObject(drPaymentSource, objPaymentSourceDeserialize, true);
      drPaymentSource.lngenmPortalStatus = 1;

      return drPaymentSource;
    }

    /// <summary>
    /// Clears the local key, keeps the web key on lngWPKPaymentSource and resolves lngFKCompany
    /// from the company web key.
    /// </summary>
    private void SetPaymentSourceDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.PaymentSource objPaymentSource, ref DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow drPaymentSource)
    {
      BRASAVEL.clsPaymentSource objClsDALPaymentSource = new BRASAVEL.clsPaymentSource();
      drPaymentSource.lngPKPaymentSource = 0;
      drPaymentSource.lngWPKPaymentSource = (long)objPaymentSource.lngWPKPaymentSource;
      drPaymentSource.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objPaymentSource.lngWFKCompany);
      drPaymentSource.lngenmPortalStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the payment source and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SavePaymentSourceAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow drPaymentSource, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsPaymentSource objPaymentSource = new BRASAVEL.clsPaymentSource();

      drPaymentSource.lngenmPortalStatus = 1; // Saved

      if (objPaymentSource.SaveRow(drPaymentSource, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("PaymentSource", intPKInserted, (int)drPaymentSource.lngWPKPaymentSource, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

    
    /// <summary>
    /// Same pattern as SaveAEGroups, for divisions: new local row per division, company resolved
    /// from its web key, entry queued per successful save.
    /// </summary>
    private bool SaveDivisions(List<BRASAVEL.Classes.WebAPI.Standard.Division> lsDivisions, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision;
      BRASAVEL.clsDivision objDivision = new BRASAVEL.clsDivision();

      foreach (BRASAVEL.Classes.WebAPI.Standard.Division newDivision in lsDivisions)
      {
        drDivision = GetDivisionDataRowFromObject(newDivision);
        SetDivisionDataRowKeyValues(newDivision, ref drDivision);
        if (objDivision.SaveRow(drDivision, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("Division", intPKInserted, (int)newDivision.lngWPKDivision, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single Division temp row: XML to a new local row with keys resolved, then
    /// save and link the temp row.
    /// </summary>
    private bool ReadDivisionFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision;
      BRASAVEL.Classes.WebAPI.Standard.Division objDivision = new BRASAVEL.Classes.WebAPI.Standard.Division();

      try
      {
        drDivision = CopyXMLToDivisionDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveDivisionAndUpdateTempStatus(drDivision, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises one Division and returns a detached row with local key 0, web key set and
    /// company resolved.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow CopyXMLToDivisionDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision;
      BRASAVEL.Classes.WebAPI.Standard.Division objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.Division();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.Division));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.Division)objDeserializer.Deserialize(reader);
        }

        drDivision = GetDivisionDataRowFromObject(objDeSerialise);
        SetDivisionDataRowKeyValues(objDeSerialise, ref drDivision);
      }
      catch (Exception exc) { throw exc; }

      return drDivision;
    }

    private DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow GetDivisionDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.Division objDivisionDeserialize)
    {
      BRASAVEL.clsDivision objDivision = new BRASAVEL.clsDivision();
      DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dtDivision = new DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable();
      DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)dtDivision.NewRow();
      drDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)dtDivision.NewRow();

      objDivision.SetRowDefaults(ref drDivision);

      // Returns row, in case it needs to be added to table.
      drDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)clsConversion.PopulateDataRowFromObject(drDivision, objDivisionDeserialize, true);
      drDivision.lngenmPortalStatus = 1;

      return drDivision;
    }

    /// <summary>
    /// Clears the local key, keeps the web key on lngWPKDivision and resolves lngFKCompany from the
    /// company web key.
    /// </summary>
    private void SetDivisionDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.Division objDivision, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision)
    {
      BRASAVEL.clsDivision objClsDALDivision = new BRASAVEL.clsDivision();
      drDivision.lngPKDivision = 0;
      drDivision.lngWPKDivision = (long)objDivision.lngWPKDivision;
      drDivision.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objDivision.lngWFKCompany);
      drDivision.lngenmPortalStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the division and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SaveDivisionAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsDivision objDivision = new BRASAVEL.clsDivision();

      drDivision.lngenmPortalStatus = 1; // Saved

      if (objDivision.SaveRow(drDivision, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("Division", intPKInserted, (int)drDivision.lngWPKDivision, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }


    /// <summary>
    /// Same pattern as SaveAEGroups, for departments: new local row per department, company
    /// resolved from its web key, entry queued per successful save.
    /// </summary>
    private bool SaveDepartments(List<BRASAVEL.Classes.WebAPI.Standard.Department> lsDepartments, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow drDepartment;
      BRASAVEL.clsDepartment objDepartment = new BRASAVEL.clsDepartment();

      foreach (BRASAVEL.Classes.WebAPI.Standard.Department newDepartment in lsDepartments)
      {
        drDepartment = GetDepartmentDataRowFromObject(newDepartment);
        SetDepartmentDataRowKeyValues(newDepartment, ref drDepartment);
        if (objDepartment.SaveRow(drDepartment, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("Department", intPKInserted, (int)newDepartment.lngWPKDepartment, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single Department temp row: XML to a new local row with keys resolved,
    /// then save and link the temp row.
    /// </summary>
    private bool ReadDepartmentFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow drDepartment;
      BRASAVEL.Classes.WebAPI.Standard.Department objDepartment = new BRASAVEL.Classes.WebAPI.Standard.Department();

      try
      {
        drDepartment = CopyXMLToDepartmentDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveDepartmentAndUpdateTempStatus(drDepartment, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    private DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow CopyXMLToDepartmentDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow drDepartment;
      BRASAVEL.Classes.WebAPI.Standard.Department objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.Department();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.Department));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.Department)objDeserializer.Deserialize(reader);
        }

        drDepartment = GetDepartmentDataRowFromObject(objDeSerialise);
        SetDepartmentDataRowKeyValues(objDeSerialise, ref drDepartment);
      }
      catch (Exception exc) { throw exc; }

      return drDepartment;
    }

    private DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow GetDepartmentDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.Department objDepartmentDeserialize)
    {
      BRASAVEL.clsDepartment objDepartment = new BRASAVEL.clsDepartment();
      DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentDataTable dtDepartment = new DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentDataTable();
      DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow drDepartment = (DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow)dtDepartment.NewRow();
      drDepartment = (DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow)dtDepartment.NewRow();

      objDepartment.SetRowDefaults(ref drDepartment);

      // Returns row, in case it needs to be added to table.
      drDepartment = (DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow)clsConversion.PopulateDataRowFromObject(drDepartment, objDepartmentDeserialize, true);
      drDepartment.lngenmPortalStatus = 1;

      return drDepartment;
    }

    /// <summary>
    /// Clears the local key, keeps the web key on lngWPKDepartment and resolves lngFKCompany from
    /// the company web key.
    /// </summary>
    private void SetDepartmentDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.Department objDepartment, ref DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow drDepartment)
    {
      BRASAVEL.clsDepartment objClsDALDepartment = new BRASAVEL.clsDepartment();
      drDepartment.lngPKDepartment = 0;
      drDepartment.lngWPKDepartment = (long)objDepartment.lngWPKDepartment;
      drDepartment.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objDepartment.lngWFKCompany);
      drDepartment.lngenmPortalStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the department and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SaveDepartmentAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentRow drDepartment, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsDepartment objDepartment = new BRASAVEL.clsDepartment();

      drDepartment.lngenmPortalStatus = 1; // Saved

      if (objDepartment.SaveRow(drDepartment, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("Department", intPKInserted, (int)drDepartment.lngWPKDepartment, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }  


    /// <summary>
    /// Same pattern as SaveAEGroups, for locations: new local row per location, company resolved
    /// from its web key, entry queued per successful save.
    /// </summary>
    private bool SaveLocations(List<BRASAVEL.Classes.WebAPI.Standard.Location> lsLocations, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation;
      BRASAVEL.clsLocation objLocation = new BRASAVEL.clsLocation();

      foreach (BRASAVEL.Classes.WebAPI.Standard.Location newLocation in lsLocations)
      {
        drLocation = GetLocationDataRowFromObject(newLocation);
        SetLocationDataRowKeyValues(newLocation, ref drLocation);
        if (objLocation.SaveRow(drLocation, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("Location", intPKInserted, (int)newLocation.lngWPKLocation, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single Location temp row: XML to a new local row with keys resolved, then
    /// save and link the temp row.
    /// </summary>
    private bool ReadLocationFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation;
      BRASAVEL.Classes.WebAPI.Standard.Location objLocation = new BRASAVEL.Classes.WebAPI.Standard.Location();

      try
      {
        drLocation = CopyXMLToLocationDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveLocationAndUpdateTempStatus(drLocation, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    private DORVAVO.Datasets.Standard.dstLocation.tblLocationRow CopyXMLToLocationDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation;
      BRASAVEL.Classes.WebAPI.Standard.Location objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.Location();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.Location));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.Location)objDeserializer.Deserialize(reader);
        }

        drLocation = GetLocationDataRowFromObject(objDeSerialise);
        SetLocationDataRowKeyValues(objDeSerialise, ref drLocation);
      }
      catch (Exception exc) { throw exc; }

      return drLocation;
    }

    private DORVAVO.Datasets.Standard.dstLocation.tblLocationRow GetLocationDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.Location objLocationDeserialize)
    {
      BRASAVEL.clsLocation objLocation = new BRASAVEL.clsLocation();
      DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable dtLocation = new DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable();
      DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation = (DORVAVO.Datasets.Standard.dstLocation.tblLocationRow)dtLocation.NewRow();
      drLocation = (DORVAVO.Datasets.Standard.dstLocation.tblLocationRow)dtLocation.NewRow();

      objLocation.SetRowDefaults(ref drLocation);

      // Returns row, in case it needs to be added to table.
      drLocation = (DORVAVO.Datasets.Standard.dstLocation.tblLocationRow)clsConversion.PopulateDataRowFromObject(drLocation, objLocationDeserialize, true);
      drLocation.lngenmPortalStatus = 1;

      return drLocation;
    }

    /// <summary>
    /// Clears the local key, keeps the web key on lngWPKLocation and resolves lngFKCompany from the
    /// company web key.
    /// </summary>
    private void SetLocationDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.Location objLocation, ref DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation)
    {
      BRASAVEL.clsLocation objClsDALLocation = new BRASAVEL.clsLocation();
      drLocation.lngPKLocation = 0;
      drLocation.lngWPKLocation = (long)objLocation.lngWPKLocation;
      drLocation.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objLocation.lngWFKCompany);
      drLocation.lngenmPortalStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the location and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SaveLocationAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsLocation objLocation = new BRASAVEL.clsLocation();

      drLocation.lngenmPortalStatus = 1; // Saved

      if (objLocation.SaveRow(drLocation, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("Location", intPKInserted, (int)drLocation.lngWPKLocation, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }


    /// <summary>
    /// Same pattern as SaveAEGroups, for EOY totals: new local row per total, company resolved from
    /// its web key, entry queued per successful save.
    /// </summary>
    private bool SaveEOYTotals(List<BRASAVEL.Classes.WebAPI.Standard.EOYTotal> lsEOYTotals, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal;
      BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();

      foreach (BRASAVEL.Classes.WebAPI.Standard.EOYTotal newEOYTotal in lsEOYTotals)
      {
        drEOYTotal = GetEOYTotalDataRowFromObject(newEOYTotal);
        SetEOYTotalDataRowKeyValues(newEOYTotal, ref drEOYTotal);
        if (objEOYTotal.SaveRow(drEOYTotal, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("EOYTotal", intPKInserted, (int)newEOYTotal.lngWPKEOYTotal, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single EOYTotal temp row: XML to a new local row with keys resolved, then
    /// save and link the temp row.
    /// </summary>
    private bool ReadEOYTotalFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal;
      BRASAVEL.Classes.WebAPI.Standard.EOYTotal objEOYTotalDeserialize = new BRASAVEL.Classes.WebAPI.Standard.EOYTotal();

      try
      {
        drEOYTotal = CopyXMLToEOYTotalDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveEOYTotalAndUpdateTempStatus(drEOYTotal, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    private DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow CopyXMLToEOYTotalDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal;
      BRASAVEL.Classes.WebAPI.Standard.EOYTotal objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.EOYTotal();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.EOYTotal));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.EOYTotal)objDeserializer.Deserialize(reader);
        }

        drEOYTotal = GetEOYTotalDataRowFromObject(objDeSerialise);
        SetEOYTotalDataRowKeyValues(objDeSerialise, ref drEOYTotal);
      }
      catch (Exception exc) { throw exc; }

      return drEOYTotal;
    }

    /// <summary>
    /// EOY totals, addition/deductions, pension funds, employees and employee pension funds use
    /// lngenmPortalRowStatus; AE groups, payment sources, divisions, departments and locations use
    /// lngenmPortalStatus.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow GetEOYTotalDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.EOYTotal objEOYTotalDeserialize)
    {
      BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
      DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
      DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal = (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.NewRow();
      drEOYTotal = (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.NewRow();

      objEOYTotal.SetRowDefaults(ref drEOYTotal);

      // Returns row, in case it needs to be added to table.
      drEOYTotal = (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow)clsConversion.PopulateDataRowFromObject(drEOYTotal, objEOYTotalDeserialize, true);
      drEOYTotal.lngenmPortalRowStatus = 1;

      return drEOYTotal;
    }

    /// <summary>
    /// Clears the local key, keeps the web key on lngWPKEOYTotal and resolves lngFKCompany from the
    /// company web key.
    /// </summary>
    private void SetEOYTotalDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.EOYTotal objEOYTotal, ref DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal)
    {
      BRASAVEL.clsEOYTotal objClsDALEOYTotal = new BRASAVEL.clsEOYTotal();
      drEOYTotal.lngPKEOYTotal = 0;
      drEOYTotal.lngWPKEOYTotal = (long)objEOYTotal.lngWPKEOYTotal;
      drEOYTotal.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objEOYTotal.lngWFKCompany);
      drEOYTotal.lngenmPortalRowStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the EOY total and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SaveEOYTotalAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();

      drEOYTotal.lngenmPortalRowStatus = 1; // Saved

      if (objEOYTotal.SaveRow(drEOYTotal, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("EOYTotal", intPKInserted, (int)drEOYTotal.lngWPKEOYTotal, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

  
    /// <summary>
    /// Same pattern as SaveAEGroups, for addition/deductions, whose key setter also calls
    /// SetAdditionDeductionForeignKeys.
    /// </summary>
    private bool SaveAdditionDeductions(List<BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction> lsAdditionDeductions, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction;
      BRASAVEL.clsAdditionDeduction objAdditionDeduction = new BRASAVEL.clsAdditionDeduction();

      foreach (BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction newAdditionDeduction in lsAdditionDeductions)
      {
        drAdditionDeduction = GetAdditionDeductionDataRowFromObject(newAdditionDeduction);
        SetAdditionDeductionDataRowKeyValues(newAdditionDeduction, ref drAdditionDeduction);
        if (objAdditionDeduction.SaveRow(drAdditionDeduction, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("AdditionDeduction", intPKInserted, (int)newAdditionDeduction.lngWPKAdditionDeduction, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single AdditionDeduction temp row: XML to a new local row with keys
    /// resolved, then save and link the temp row.
    /// </summary>
    private bool ReadAdditionDeductionFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction;
      BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction objAdditionDeductionDeserialize = new BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction();

      try
      {
        drAdditionDeduction = CopyXMLToAdditionDeductionDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveAdditionDeductionAndUpdateTempStatus(drAdditionDeduction, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises one AdditionDeduction and returns a detached row with local key 0, web key set,
    /// company resolved and its further foreign keys set.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow CopyXMLToAdditionDeductionDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction;
      BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction)objDeserializer.Deserialize(reader);
        }

        drAdditionDeduction = GetAdditionDeductionDataRowFromObject(objDeSerialise);
        SetAdditionDeductionDataRowKeyValues(objDeSerialise, ref drAdditionDeduction);
      }
      catch (Exception exc) { throw exc; }

      return drAdditionDeduction;
    }

    private DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow GetAdditionDeductionDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction objAdditionDeductionDeserialize)
    {
      BRASAVEL.clsAdditionDeduction objAdditionDeduction = new BRASAVEL.clsAdditionDeduction();
      DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction = new DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionDataTable();
      DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction = (DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow)dtAdditionDeduction.NewRow();
      drAdditionDeduction = (DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow)dtAdditionDeduction.NewRow();

      objAdditionDeduction.SetRowDefaults(ref drAdditionDeduction);

      // Returns row, in case it needs to be added to table.
      drAdditionDeduction = (DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow)clsConversion.PopulateDataRowFromObject(drAdditionDeduction, objAdditionDeductionDeserialize, true);
      drAdditionDeduction.lngenmPortalRowStatus = 1;

      return drAdditionDeduction;
    }

    /// <summary>
    /// Clears the local key, keeps the web key and resolves the company before handing the row to
    /// SetAdditionDeductionForeignKeys.
    /// </summary>
    private void SetAdditionDeductionDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.AdditionDeduction objAdditionDeduction, ref DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction)
    {
      BRASAVEL.clsAdditionDeduction objClsDALAdditionDeduction = new BRASAVEL.clsAdditionDeduction();
      drAdditionDeduction.lngPKAdditionDeduction = 0;
      drAdditionDeduction.lngWPKAdditionDeduction = (long)objAdditionDeduction.lngWPKAdditionDeduction;
      drAdditionDeduction.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objAdditionDeduction.lngWFKCompany);
      // Runs after lngFKCompany is resolved, so it receives the row with the local company key
      // already in place.
      objClsDALAdditionDeduction.SetAdditionDeductionForeignKeys(ref drAdditionDeduction);
      drAdditionDeduction.lngenmPortalRowStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the addition/deduction and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SaveAdditionDeductionAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow drAdditionDeduction, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsAdditionDeduction objClsDALAdditionDeduction = new BRASAVEL.clsAdditionDeduction();

      drAdditionDeduction.lngenmPortalRowStatus = 1; // Saved

      if (objClsDALAdditionDeduction.SaveRow(drAdditionDeduction, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("AdditionDeduction", intPKInserted, (int)drAdditionDeduction.lngWPKAdditionDeduction, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

  
    /// <summary>
    /// Same pattern as SaveAEGroups, for pension funds; it runs after AE groups and payment sources
    /// in the company import so their web keys can be resolved.
    /// </summary>
    private bool SavePensionFunds(List<BRASAVEL.Classes.WebAPI.Standard.PensionFund> lsPensionFunds, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow drPensionFund;
      BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();

      foreach (BRASAVEL.Classes.WebAPI.Standard.PensionFund newPensionFund in lsPensionFunds)
      {
        drPensionFund = GetPensionFundDataRowFromObject(newPensionFund);
        SetPensionFundDataRowKeyValues(newPensionFund, ref drPensionFund);
        if (objPensionFund.SaveRow(drPensionFund, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("PensionFund", intPKInserted, (int)newPensionFund.lngWPKPensionFund, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single PensionFund temp row: XML to a new local row with keys resolved,
    /// then save and link the temp row.
    /// </summary>
    private bool ReadPensionFundFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow drPensionFund;
      BRASAVEL.Classes.WebAPI.Standard.PensionFund objPensionFundDeserialize = new BRASAVEL.Classes.WebAPI.Standard.PensionFund();

      try
      {
        drPensionFund = CopyXMLToPensionFundDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SavePensionFundAndUpdateTempStatus(drPensionFund, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises one PensionFund and returns a detached row with the local key cleared and
    /// company, AE group, payment source, beneficiary and general ledger set.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow CopyXMLToPensionFundDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow drPensionFund;
      BRASAVEL.Classes.WebAPI.Standard.PensionFund objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.PensionFund();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.PensionFund));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.PensionFund)objDeserializer.Deserialize(reader);
        }

        drPensionFund = GetPensionFundDataRowFromObject(objDeSerialise);
        SetPensionFundDataRowKeyValues(objDeSerialise, ref drPensionFund);
      }
      catch (Exception exc) { throw exc; }

      return drPensionFund;
    }

    private DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow GetPensionFundDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.PensionFund objPensionFundDeserialize)
    {
      BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();
      DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();
      DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow drPensionFund = (DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow)dtPensionFund.NewRow();
      drPensionFund = (DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow)dtPensionFund.NewRow();

      objPensionFund.SetRowDefaults(ref drPensionFund);

      // Returns row, in case it needs to be added to table.
      drPensionFund = (DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow)clsConversion.PopulateDataRowFromObject(drPensionFund, objPensionFundDeserialize, true);
      drPensionFund.lngenmPortalRowStatus = 1;

      return drPensionFund;
    }

    /// <summary>
    /// Resolves four web foreign keys to local ones, then sets lngFKGeneralLedger from
    /// GetNoneByFKCompany. Unlike the other key setters it does not assign the web key;
    /// lngWPKPensionFund keeps whatever the property copy put there, and
    /// SavePensionFundAndUpdateTempStatus reads it from the row.
    /// </summary>
    private void SetPensionFundDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.PensionFund objPensionFund, ref DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow drPensionFund)
    {
      BRASAVEL.clsPensionFund objClsDALPensionFund = new BRASAVEL.clsPensionFund();
      drPensionFund.lngPKPensionFund = 0;

      // The company is resolved first because the general-ledger lookup below reads
      // drPensionFund.lngFKCompany from this row.
      drPensionFund.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objPensionFund.lngWFKCompany);
      drPensionFund.lngFKAEGroup = BRASAVEL.clsAEGroup.GetAEGroupPKFromWPK((int)objPensionFund.lngWFKAEGroup);
      drPensionFund.lngFKPaymentSource = BRASAVEL.clsPaymentSource.GetPaymentSourcePKFromWPK((int)objPensionFund.lngWFKPaymentSource);
      drPensionFund.lngFKBeneficiary = BRASAVEL.clsBeneficiary.GetBeneficiaryPKFromWPK((int)objPensionFund.lngWFKBeneficiary);
      drPensionFund.lngFKGeneralLedger = BRASAVEL.clsGeneralLedger.GetNoneByFKCompany((int)drPensionFund.lngFKCompany);

      drPensionFund.lngenmPortalRowStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the pension fund and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SavePensionFundAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow drPensionFund, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();

      drPensionFund.lngenmPortalRowStatus = 1; // Saved

      if (objPensionFund.SaveRow(drPensionFund, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("PensionFund", intPKInserted, (int)drPensionFund.lngWPKPensionFund, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

 
    /// <summary>
    /// Saves only the Employee part of each EmployeeComplete in a company graph: keys reset and
    /// company resolved, then SetEmployeeForeignKeys, then the save. A false from either step marks
    /// the result false and moves on to the next employee.
    /// </summary>
    private bool SaveEmployees(List<BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete> lsEmployees, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee;
      BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();

      foreach (BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete newEmployee in lsEmployees)
      {
        drEmployee = GetEmployeeDataRowFromObject(newEmployee.Employee);
        SetEmployeeDataRowKeyValues(newEmployee.Employee, ref drEmployee);

        // When the foreign keys cannot be set, the save is not attempted for that employee.
        if (objEmployee.SetEmployeeForeignKeys(ref drEmployee))
        {
          if (objEmployee.SaveRow(drEmployee, ref intPKInserted, ref rlsBLLMessage))
          {
            AddToNewRecordsRowSyncStateList("Employee", intPKInserted, (int)newEmployee.Employee.lngWPKEmployee, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
          }
          else
          {
            blnSuccess = false;
          }
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single plain Employee temp row: XML to a new local row with keys resolved,
    /// then save and link the temp row.
    /// </summary>
    private bool ReadEmployeeFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee;
      BRASAVEL.Classes.WebAPI.Standard.Employee objEmployeeDeserialize = new BRASAVEL.Classes.WebAPI.Standard.Employee();

      try
      {
        drEmployee = CopyXMLToEmployeeDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveEmployeeAndUpdateTempStatus(drEmployee, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises a plain Employee and returns a detached row with defaults, copied properties
    /// and keys set by the two-argument setter.
    /// </summary>
    private DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow CopyXMLToEmployeeDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee;
      BRASAVEL.Classes.WebAPI.Standard.Employee objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.Employee();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.Employee));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.Employee)objDeserializer.Deserialize(reader);
        }

        drEmployee = GetEmployeeDataRowFromObject(objDeSerialise);
        SetEmployeeDataRowKeyValues(objDeSerialise, ref drEmployee);
      }
      catch (Exception exc) { throw exc; }

      return drEmployee;
    }

    /// <summary>
    /// Clears the local key, copies the web key, resolves the local company from the employee's
    /// company web key and sets the postponement flag.
    /// </summary>
    private void SetEmployeeDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.Employee objEmployee, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee)
    {
      BRASAVEL.clsEmployee objClsDALEmployee = new BRASAVEL.clsEmployee();
      drEmployee.lngPKEmployee = 0;
      drEmployee.lngWPKEmployee = (long)objEmployee.lngWPKEmployee;
      drEmployee.lngFKCompany = BRASAVEL.clsCompany.GetCompanyPKFromWPK((int)objEmployee.lngWFKCompany);
      // blnNoPostponement is forced to true for every employee passing through here, whatever the
      // downloaded object held.
      drEmployee.blnNoPostponement = true;
      drEmployee.lngenmPortalRowStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the employee and, on success, links the temp row with the new local key; no
    /// foreign-key setting or pay-history step happens in this path.
    /// </summary>
    private bool SaveEmployeeAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();

      drEmployee.lngenmPortalRowStatus = 1; // Saved

      if (objEmployee.SaveRow(drEmployee, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("Employee", intPKInserted, (int)drEmployee.lngWPKEmployee, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }
   

    /// <summary>
    /// Saves each pension fund of an employee; each fund finds its employee by web key, so it
    /// relies on that employee's row having been saved first.
    /// </summary>
    private bool SaveEmployeePensionFunds(List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> lsEmployeePensionFunds, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      int intPKInserted = 0;
      DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund;
      BRASAVEL.clsEmployeePensionFund objEmployeePensionFund = new BRASAVEL.clsEmployeePensionFund();

      foreach (BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund newEmployeePensionFund in lsEmployeePensionFunds)
      {
        drEmployeePensionFund = GetEmployeePensionFundDataRowFromObject(newEmployeePensionFund);
        SetEmployeePensionFundDataRowKeyValues(newEmployeePensionFund, ref drEmployeePensionFund);
        if (objEmployeePensionFund.SaveRow(drEmployeePensionFund, ref intPKInserted, ref rlsBLLMessage))
        {
          AddToNewRecordsRowSyncStateList("EmployeePensionFund", intPKInserted, (int)newEmployeePensionFund.lngWPKEmployeePensionFund, 0, CyteFenEnums.RowSyncState.Reject, CyteFenEnums.RowState.Active, ref lsNewRecordsKeysAndSyncState);
        }
        else
        {
          blnSuccess = false;
        }
      }

      return blnSuccess;
    }

    /// <summary>
    /// Import path for a single EmployeePensionFund temp row: XML to a new local row with keys
    /// resolved, then save and link the temp row.
    /// </summary>
    private bool ReadEmployeePensionFundFromTempNewRecordAndSave(DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund;
      BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmployeePensionFundDeserialize = new BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund();

      try
      {
        drEmployeePensionFund = CopyXMLToEmployeePensionFundDataRow(drTempNewRecord.strXMLData);
        blnSuccess = SaveEmployeePensionFundAndUpdateTempStatus(drEmployeePensionFund, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      catch (Exception exc) { throw exc; }

      return blnSuccess;
    }

    /// <summary>
    /// Deserialises one EmployeePensionFund and returns a detached row with the local key cleared
    /// and employee, AE group and payment source resolved.
    /// </summary>
    public DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow CopyXMLToEmployeePensionFundDataRow(string strXMLData)
    {
      DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund;
      BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objDeSerialise = new BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund();
      clsDownloadNewRecords.NewRecordsKeysAndSyncState objNewRecordsKeysAndSyncState = new clsDownloadNewRecords.NewRecordsKeysAndSyncState();

      try
      {
        // Deserialise XML.
        System.Xml.Serialization.XmlSerializer objDeserializer = new System.Xml.Serialization.XmlSerializer(typeof(BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund));

        using (TextReader reader = new StringReader(strXMLData))
        {
          objDeSerialise = (BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund)objDeserializer.Deserialize(reader);
        }

        drEmployeePensionFund = GetEmployeePensionFundDataRowFromObject(objDeSerialise);
        SetEmployeePensionFundDataRowKeyValues(objDeSerialise, ref drEmployeePensionFund);
      }
      catch (Exception exc) { throw exc; }

      return drEmployeePensionFund;
    }

    private DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow GetEmployeePensionFundDataRowFromObject(BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmployeePensionFundDeserialize)
    {
      BRASAVEL.clsEmployeePensionFund objEmployeePensionFund = new BRASAVEL.clsEmployeePensionFund();
      DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable dtEmployeePensionFund = new DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable();
      DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund = (DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)dtEmployeePensionFund.NewRow();
      drEmployeePensionFund = (DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)dtEmployeePensionFund.NewRow();

      objEmployeePensionFund.SetRowDefaults(ref drEmployeePensionFund);

      // Returns row, in case it needs to be added to table.
      drEmployeePensionFund = (DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow)clsConversion.PopulateDataRowFromObject(drEmployeePensionFund, objEmployeePensionFundDeserialize, true);
      drEmployeePensionFund.lngenmPortalRowStatus = 1;

      return drEmployeePensionFund;
    }

    /// <summary>
    /// Resolves employee, AE group and payment source from web keys; no company key is set here,
    /// and as with pension funds the web key comes from the property copy.
    /// </summary>
    private void SetEmployeePensionFundDataRowKeyValues(BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund objEmployeePensionFund, ref DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund)
    {
      BRASAVEL.clsEmployeePensionFund objClsBALEmployeePensionFund = new BRASAVEL.clsEmployeePensionFund();
      drEmployeePensionFund.lngPKEmployeePensionFund = 0;

      // The employee is found by web key in the local table, so it must already be saved, as
      // CopyTempNewRecordEmployeeComplete does before calling SaveEmployeePensionFunds.
      drEmployeePensionFund.lngFKEmployee = BRASAVEL.clsEmployee.GetEmployeePKFromWPK((int)objEmployeePensionFund.lngWFKEmployee);
      drEmployeePensionFund.lngFKAEGroup = BRASAVEL.clsAEGroup.GetAEGroupPKFromWPK((int)objEmployeePensionFund.lngWFKAEGroup);
      drEmployeePensionFund.lngFKPaymentSource = BRASAVEL.clsPaymentSource.GetPaymentSourcePKFromWPK((int)objEmployeePensionFund.lngWFKPaymentSource);
      drEmployeePensionFund.lngenmPortalRowStatus = 1; // 1 = GalneRen.Portal.Enums.RowState.Saved (Not currently available as field not in table).
    }

    /// <summary>
    /// Saves the employee pension fund and, on success, links the temp row with the new local key.
    /// </summary>
    private bool SaveEmployeePensionFundAndUpdateTempStatus(DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund, DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow drTempNewRecord, ref List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = false;
      int intPKInserted = 0;
      BRASAVEL.clsEmployeePensionFund objEmployeePensionFund = new BRASAVEL.clsEmployeePensionFund();

      drEmployeePensionFund.lngenmPortalRowStatus = 1; // Saved

      if (objEmployeePensionFund.SaveRow(drEmployeePensionFund, ref intPKInserted, ref rlsBLLMessage))
      {
        blnSuccess = UpdateEntityPrimaryKeyInTempNewRecord("EmployeePensionFund", intPKInserted, (int)drEmployeePensionFund.lngWPKEmployeePensionFund, drTempNewRecord, ref lsNewRecordsKeysAndSyncState, ref rlsBLLMessage);
      }
      else
      {
        blnSuccess = false;
      }

      return blnSuccess;
    }

    #endregion

    #region Update downloaded records to DownloadState = 2 (GalneRen.Portal.Enums.DownloadState.FinishedDownload) in Web Portal

    /// <summary>
    /// Writes the given process state to the temp row behind each entry, skipping entries without a
    /// temp row. A failed write adds an Error message naming the entity and key and sets the result
    /// false, but the loop carries on. A WebException is turned into a message and ends the loop,
    /// returning whatever the flag held at that point.
    /// </summary>
    private bool UpdateSyncProcessStateInLocalDB(List<NewRecordsKeysAndSyncState> lsNewRecordsKeysAndSyncState, GalneRen.Payroll.Enums.SyncProcessState lngenmSyncProcessState, ref List<BRASAVEL.clsBLLMessage> rlsMessage)
    {
      BRASAVEL.clsTempNewRecord objClsBALTempNewRecord = new BRASAVEL.clsTempNewRecord();

      bool blnSuccess = true;

      try
      {
        foreach (NewRecordsKeysAndSyncState item in lsNewRecordsKeysAndSyncState)
        {
          // The temp new record row had already been deleted by earlier process.
          if (item.lngPKTempNewRecord == 0) { continue; }

          // updateState == 2 - Successfully completed.
          if (objClsBALTempNewRecord.UpdateTempNewRecordProcessState(item.lngPKTempNewRecord, lngenmSyncProcessState) == false)
          {
            // One message is added per failing row, naming its entity and temp-row key.
            rlsMessage.Add(new BRASAVEL.clsBLLMessage("Unable to update tblTempNewRecord state for " + item.strEntity + " with lngPKTempNewRecord key of  " + item.lngPKTempNewRecord, BRASAVEL.clsEnum.enmMessageType.Error));
            blnSuccess = false;
          }
        }
      }
      catch (System.Net.WebException exc)
      {
        // The loop is outside this handler, so entries after the one that raised the WebException
        // are not written.
        rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "",
          exc.Message, BRASAVEL.clsEnum.enmMessageType.Error));
      }
      catch (Exception exc)
      {
        throw;
      }

      return blnSuccess;
    }

    #endregion

    #endregion
  }

  #endregion
}
