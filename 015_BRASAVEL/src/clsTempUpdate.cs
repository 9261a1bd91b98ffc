/*
 * Business-layer wrapper over the temp-update table, which holds pending field changes (table,
 * field, new value, data type, key) and their sync states. Most methods create a fresh
 * clsDALTempUpdate, forward their arguments to it and return its bool result; the row or table
 * given by ref is filled or changed by the data layer. ProcessTempUpdateRecord applies one pending
 * change to the local database: it converts the field name and value, formats dates, maps the
 * table and key, and runs a dynamic UPDATE. It then applies any extra "special case" update.
 * Insert and update validate the row first, and SaveRow chooses between them by primary key. The
 * company-filtered reads return false without querying once the company is reported as already
 * migrated.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;
using GalneRen.Payroll.Enums;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
/// <summary>
/// Declares no fields, so no state is kept between calls; each method makes its own data-access and
/// validation objects.
/// </summary>
public class clsTempUpdate
{
    /// <summary>
    /// Fills rdtTempUpdate with the rows in the given process state. The catch blocks set false and
    /// then rethrow, so a failure reaches the caller as an exception rather than as a false return.
    /// </summary>
    public bool GetTempUpdateRowsByenmProcessState(SyncProcessState lngenmTempUpdateProcessState, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            // The result is whatever the data layer reports; this method adds no check of its own.
            returnValue = vclsDALTempUpdate.SelectTempUpdateRowsByenmProcessState(lngenmTempUpdateProcessState, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Same as the process-state read, narrowed further to rows whose parent name and parent web
    /// key match strParent and lngParentWebPrimaryKey.
    /// </summary>
    public bool GetTempUpdateRowsByenmProcessStateAndParent(string strParent, long lngParentWebPrimaryKey, SyncProcessState lngenmTempUpdateProcessState, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {

            returnValue = vclsDALTempUpdate.SelectTempUpdateRowsByenmProcessStateAndParent(strParent, lngParentWebPrimaryKey,  lngenmTempUpdateProcessState, ref rdtTempUpdate);

        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Overload taking the process state as an int; it behaves like the enum overload below once
    /// the value has been cast.
    /// </summary>
    public bool GetTempUpdateRowsByenmProcessStateAndWFKCompany(int lngWFKCompany, int lngenmTempUpdateProcessState, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate, ref List<clsBLLMessage> rlsMessage)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();
        SyncProcessState enmSyncProcessState; 

        try
        {
            // A company already migrated for portal synchronisation is refused before any query.
            // The method returns false, rdtTempUpdate is left as passed in, and any messages the
            // check added stay in rlsMessage.
            if (clsCompany.IsCompanyAlreadyMigratedForPortalSynchronise(lngWFKCompany, ref rlsMessage) == true)
            {
                return false;
            }

            // An enum cast does not check that the value is defined, so an int with no matching
            // SyncProcessState member is still passed through to the query unchanged.
            enmSyncProcessState = (SyncProcessState)lngenmTempUpdateProcessState;
                        
            returnValue = vclsDALTempUpdate.SelectTempUpdateRowsByenmProcessStateAndWFKCompany(lngWFKCompany, enmSyncProcessState, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Enum overload with the same migration check as the int version above, but with no cast.
    /// </summary>
    public bool GetTempUpdateRowsByenmProcessStateAndWFKCompany(int lngWFKCompany, SyncProcessState lngenmTempUpdateProcessState, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate, ref List<clsBLLMessage> rlsMessage)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();
        
        try
        {
            if (clsCompany.IsCompanyAlreadyMigratedForPortalSynchronise(lngWFKCompany, ref rlsMessage) == true)
            {
                return false;
            }
                        
            returnValue = vclsDALTempUpdate.SelectTempUpdateRowsByenmProcessStateAndWFKCompany(lngWFKCompany, lngenmTempUpdateProcessState, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Writes a new SyncState for the single row with the given primary key.
    /// </summary>
    public bool UpdateTempUpdateState(int vlngPKTempUpdate, SyncState vlngenmTempUpdateState)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.UpdateTempUpdateState(vlngPKTempUpdate, vlngenmTempUpdateState);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }
    
    /// <summary>
    /// Writes a new process state for the single row with the given primary key.
    /// </summary>
    public bool UpdateTempUpdateProcessState(int vlngPKTempUpdate, SyncProcessState vlngenmTempUpdateProcessState)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.UpdateTempUpdateProcessState(vlngPKTempUpdate, vlngenmTempUpdateProcessState);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Same as UpdateTempUpdateProcessState, but the value passed is a WFKTempUpdate key instead of
    /// a primary key. The data layer applies it through its ByWFKTempUpdate update.
    /// </summary>
    public bool UpdateTempUpdateProcessStateByWFKTempUpdate(int vlngWFKTempUpdate, SyncProcessState vlngenmTempUpdateProcessState)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.UpdateTempUpdateProcessStateByWFKTempUpdate(vlngWFKTempUpdate, vlngenmTempUpdateProcessState);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// The list of keys is passed on as one string, unchanged; its format is whatever the data
    /// layer's update expects.
    /// </summary>
    public bool UpdateTempUpdateProcessStateFromStringOfPKs(string strListOfPKTempUpdate, SyncProcessState vlngenmTempUpdateProcessState)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.UpdateTempUpdateProcessStateFromStringOfPKs(strListOfPKTempUpdate, vlngenmTempUpdateProcessState);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Applies one pending change to the local database in two steps: the main UPDATE keyed on
    /// "lngWPK", then ProcessTempUpdateSpecialCases, which runs only if the main update succeeded.
    /// True means both steps succeeded. A SqlException becomes a Critical message and false, while
    /// any other exception is rethrown.
    /// </summary>
    public bool ProcessTempUpdateRecord(dstTempUpdate.tblTempUpdateRow drTempUpdate, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool returnValue = false;
        string strSQL = "";
        clsDALDynamicSQL vclsDALDynamicSQL = new clsDALDynamicSQL();
        string strFieldName;
        string strNewValue;
        string strDataType;
        string strTableName;
        int intPK;
        
        // The field name and value are copied into locals because the conversion calls below
        // rewrite them by ref; the data row itself keeps its original values.
        strFieldName = drTempUpdate.strFieldName;
        strNewValue = drTempUpdate.strNewValue;
        strDataType = drTempUpdate.strDataType;

        try
        {
            // 1. Update standard fields
            clsConversion.GetLocalDBFieldNameAndValueForUpdate(ref strFieldName, ref strNewValue, ref rlsBLLMessage);
            // Runs after the field conversion, so date formatting applies to the already converted
            // value, chosen by the row's data type string.
            ConvertDateTimeToUKFriendlyFormat(strDataType, ref strNewValue);

            // Worked example: a tblCompanySetting row with lngWFKCompany 42 becomes an update of
            // tblCompany where lngWPK = 42. Any other table keeps its own name and
            // lngWebPrimaryKey.
            strTableName = GetTableNameForLocalDB(drTempUpdate);
            intPK = GetWebPrimaryKeyForLocalDB(drTempUpdate);
                        
            // strNewValue is passed both into the built statement and separately to UpdateRow
            // below; how the two are combined is set by clsString and clsDALDynamicSQL.
            strSQL = clsString.GetUpdateString(strTableName, strFieldName, strNewValue, intPK, drTempUpdate.strDataType, "lngWPK");
                        
            if (vclsDALDynamicSQL.UpdateRow(strSQL, strNewValue) == false)
            {
                // The message names the row's stored table (for example tblCompanySetting, not
                // tblCompany) but the converted field name and value.
                rlsBLLMessage.Add(new clsBLLMessage("Unable to update " + drTempUpdate.strTableName + "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
                returnValue = false;
            }
            else
            {
                // Special cases get the converted field name and value, not the originals stored
                // on the row.
                returnValue = ProcessTempUpdateSpecialCases(drTempUpdate, strFieldName, strNewValue, ref rlsBLLMessage);
            }

        }
        catch (SqlException e)
        {
            // Here a SqlException is turned into a Critical message and false instead of being
            // rethrown, so one failed record can be reported without ending the caller's loop.
            returnValue = false;
            rlsBLLMessage.Add(new clsBLLMessage(e.Message + " Unable to update " + drTempUpdate.strTableName + "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
        }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Maps a temp-update table name to the local table it should update. tblCompanySetting maps to
    /// tblCompany; every other name is returned unchanged. The match is exact and case-sensitive.
    /// </summary>
    private string GetTableNameForLocalDB(dstTempUpdate.tblTempUpdateRow drTempUpdate)
    {

        // Repeat this IF statement for any other table settings
        if (drTempUpdate.strTableName == "tblCompanySetting")
        {
            return "tblCompany";
        }
        else
        {
            return drTempUpdate.strTableName;
        }
    }

    /// <summary>
    /// Chooses the key value for the local UPDATE. Setting rows use the company key, because the
    /// target is the company row itself; all other rows use their own web primary key.
    /// </summary>
    private int GetWebPrimaryKeyForLocalDB(dstTempUpdate.tblTempUpdateRow drTempUpdate)
    {
      
        // Repeat this IF statement for any other table settings
         if (drTempUpdate.strTableName == "tblCompanySetting")
         {
             return drTempUpdate.lngWFKCompany;
         }
         else
         {
             return drTempUpdate.lngWebPrimaryKey;
         }
    }

    /// <summary>
    /// Any data type containing "DATETIME" in any case matches, for example "datetime" or
    /// "SMALLDATETIME". strDataType must not be null, or ToUpper throws.
    /// </summary>
    private void ConvertDateTimeToUKFriendlyFormat(string strDataType, ref string strNewValue)
    {
        if (strDataType.ToUpper().Contains("DATETIME"))
        {
            // The value is parsed with Convert.ToDateTime under the current culture and then
            // rewritten in the UK form the SQL expects. Text that cannot be parsed throws
            // FormatException, which ProcessTempUpdateRecord rethrows.
            strNewValue = clsConversion.GetUKRegionalDateForSQL(Convert.ToDateTime(strNewValue));
        }

    }

    /// <summary>
    /// Runs any follow-up update after the main update. strFieldName and strNewValue are value
    /// parameters, so rewriting them here does not affect the caller. When neither branch matches,
    /// no SQL runs and the result stays true.
    /// </summary>
    public bool ProcessTempUpdateSpecialCases(dstTempUpdate.tblTempUpdateRow drTempUpdate, string strFieldName, string strNewValue, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool returnValue = true;
        string strSQL = "";
        clsDALDynamicSQL vclsDALDynamicSQL = new clsDALDynamicSQL();

        try
        {
            
            // When the conversion reports a special case, it also rewrites the field name and
            // value for it.
            if (clsConversion.GetLocalDBFieldNameAndValueForSpecialCases(ref strFieldName, ref strNewValue))
            {

                // This branch uses the row's own table name and lngWebPrimaryKey with key column
                // "lngFK". The tblCompanySetting mapping used by the main update does not apply
                // here.
                strSQL = clsString.GetUpdateString(drTempUpdate.strTableName, strFieldName, strNewValue, drTempUpdate.lngWebPrimaryKey, drTempUpdate.strDataType, "lngFK");
                returnValue = vclsDALDynamicSQL.UpdateRow(strSQL, strNewValue);
            }
            else if (clsPayHistory.IsPayHistoryFieldLinkedToEmployee(drTempUpdate.strTableName, strFieldName))
            {
                // For pay-history fields linked to an employee, the SQL is built by
                // SavePayHistoryFromTempUpdateRecord through strSQL. If that call returns false,
                // no UPDATE runs here and returnValue stays true.
                if (clsPayHistory.SavePayHistoryFromTempUpdateRecord(drTempUpdate, strFieldName, strNewValue, ref strSQL, ref rlsBLLMessage))
                {
                    returnValue = vclsDALDynamicSQL.UpdateRow(strSQL, strNewValue);
                }
            }

            // Adds one Critical message for a failed UPDATE in either branch.
            if (returnValue == false)
            {
                rlsBLLMessage.Add(new clsBLLMessage("Unable to update " + drTempUpdate.strTableName + "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
            }

        }
        catch (SqlException e)
        {
            // As in ProcessTempUpdateRecord, a SqlException is reported through rlsBLLMessage and
            // false rather than rethrown.
            returnValue = false;
            rlsBLLMessage.Add(new clsBLLMessage(e.InnerException + " Unable to update " + drTempUpdate.strTableName + "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
        }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }


    /// <summary>
    /// Resets the row's fields to blank strings, zero and the default date so a new row can be
    /// filled in. lngPKTempUpdate is not touched, so SaveRow's choice between insert and update
    /// still follows whatever key the row already has.
    /// </summary>
    public bool SetRowDefaults(ref dstTempUpdate.tblTempUpdateRow rdrTempUpdate)
    {
		bool returnValue = true;		

		try
		{

			rdrTempUpdate.lngWFKTempUpdate = 0;
			rdrTempUpdate.lngWebPrimaryKey = 0;
			rdrTempUpdate.strTableName = "";
			rdrTempUpdate.strFieldName = "";
			rdrTempUpdate.strNewValue = "";
			rdrTempUpdate.strOldValue = "";
			rdrTempUpdate.strCreatedByUser = "";
			// Uses the shared default date constant rather than a null, for a column that is not
			// left empty.
			rdrTempUpdate.dtmCreated = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
			rdrTempUpdate.lngenmRowState = 0;
			rdrTempUpdate.strDataType = "";
			rdrTempUpdate.lngenmUpdateState = 0;
			rdrTempUpdate.lngenmProcessState = 0;
			rdrTempUpdate.strParentName = "";
			rdrTempUpdate.lngParentWebPrimaryKey = 0;
			rdrTempUpdate.lngWFKCompany = 0;

		}
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    #region TempUpdate
    #region Get methods
    /// <summary>
    /// Loads the row with the given primary key into rdtTempUpdate.
    /// </summary>
    public bool GetTempUpdateRow(int vintPK, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.SelectRow(vintPK, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Loads every temp-update row, with no filter, into rdtTempUpdate.
    /// </summary>
    public bool GetTempUpdateRows(ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.SelectRows(ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }
    #endregion

    #region Delete methods

    /// <summary>
    /// Deletes the single row with the given primary key.
    /// </summary>
    public bool DeleteTempUpdateRow(int vintPK)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.DeleteRow(vintPK);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Takes no filter, so the data layer's DeleteRows call is the only limit on which rows are
    /// removed.
    /// </summary>
    public bool DeleteTempUpdateRows()
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.DeleteRows();
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }
    #endregion

    #region Insert/Update methods

    /// <summary>
    /// Validates before inserting. If validation fails, the reasons are left in rlsBLLMessage,
    /// nothing is written, and rintPKRowJustInserted keeps its incoming value.
    /// </summary>
    public bool InsertRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();
        clsTempUpdateValidate vclsTempUpdateValidate = new clsTempUpdateValidate();
        

        try
        {
            if (vclsTempUpdateValidate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage) == true)
            {
                // On success the data layer writes the new row's key back through
                // rintPKRowJustInserted.
                returnValue = vclsDALTempUpdate.InsertRow(vdrTempUpdate, ref rintPKRowJustInserted);
            }
            else
            {
                returnValue = false;
            }
           
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Transactional insert. The caller's connection and transaction are passed through by ref, and
    /// this method neither commits nor rolls back, so the caller owns that decision.
    /// </summary>
    public bool InsertRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();
        clsTempUpdateValidate vclsTempUpdateValidate = new clsTempUpdateValidate();

        try
        {
            if (vclsTempUpdateValidate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage) == true)
            {
                returnValue = vclsDALTempUpdate.InsertRow(vdrTempUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            else
            {
                returnValue = false;
            }

        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Validates the row, then writes it through the data layer's UpdateRow. A failed validation
    /// returns false with the reasons in rlsBLLMessage.
    /// </summary>
    public bool UpdateRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();
        clsTempUpdateValidate vclsTempUpdateValidate = new clsTempUpdateValidate();

        try
        {
            if (vclsTempUpdateValidate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage) == true)
            {
                returnValue = vclsDALTempUpdate.UpdateRow(vdrTempUpdate);
            }
            else
            {
                returnValue = false;
            }

        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Transactional update. It uses the caller's connection and transaction and leaves commit or
    /// rollback to the caller.
    /// </summary>
    public bool UpdateRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();
        clsTempUpdateValidate vclsTempUpdateValidate = new clsTempUpdateValidate();

        try
        {
            if (vclsTempUpdateValidate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage) == true)
            {
                returnValue = vclsDALTempUpdate.UpdateRow(vdrTempUpdate, ref rcnn, ref rtrn);
            }
            else
            {
                returnValue = false;
            }

        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Picks the write by key: a lngPKTempUpdate of 5 updates, while 0 or a negative value inserts.
    /// On the update path rintPKRowJustInserted is not set.
    /// </summary>
    public bool SaveRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool returnValue = true;

        try
        {
            if (vdrTempUpdate.lngPKTempUpdate > 0)
            {
                returnValue = UpdateRow(vdrTempUpdate, ref rlsBLLMessage);
            }
            else
            {
                returnValue = InsertRow(vdrTempUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage);
            }
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Same choice as the other SaveRow, but it routes to the transactional insert and update so
    /// both share the caller's transaction.
    /// </summary>
    public bool SaveRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool returnValue = true;

        try
        {
            if (vdrTempUpdate.lngPKTempUpdate > 0)
            {
                returnValue = UpdateRow(vdrTempUpdate, ref rlsBLLMessage, ref rcnn, ref rtrn);
            }
            else
            {
                returnValue = InsertRow(vdrTempUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
            }
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }
    #endregion
    #endregion

    #region FKMethods
    #region Get methods

    /// <summary>
    /// populates a datatable thats passed in by reference 
    /// </summary>
    /// <param name="vlngWFK">the FK of the required child rows</param>
    /// <param name="rdtTempUpdate">a reference to the datatable that will be populated</param>
    /// <returns>true if succesfull, false if unsuccesfull</returns>
    public bool GetRowsByWFKTempUpdate(long vlngWFK, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            // The long key is passed straight to the data layer's WFKTempUpdate select.
            returnValue = vclsDALTempUpdate.SelectByWFKTempUpdate(vlngWFK, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Loads the rows for one company. Unlike GetTempUpdateRowsByenmProcessStateAndWFKCompany, it
    /// makes no migration check first.
    /// </summary>
    public bool GetRowsByWFKCompany(long vlngWFK, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            // The long company key is passed straight to the data layer's company select.
            returnValue = vclsDALTempUpdate.SelectByWFKCompany(vlngWFK, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// populates a datatable thats passed in by reference 
    /// </summary>
    /// <param name="venm">the enumRowState the rows need to be</param>
    /// <param name="rdtTempUpdate">a reference to the datatable that will be populated</param>
    /// <returns>true if succesfull, false if unsuccesfull</returns>
    public bool GetRowsByEnumRowState(int venm, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            // The row state arrives as a raw int and is forwarded without mapping it to an enum.
            returnValue = vclsDALTempUpdate.SelectByEnumRowState(venm, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// populates a datatable thats passed in by reference 
    /// </summary>
    /// <param name="venm">the enumUpdateState the rows need to be</param>
    /// <param name="rdtTempUpdate">a reference to the datatable that will be populated</param>
    /// <returns>true if succesfull, false if unsuccesfull</returns>
    public bool GetRowsByEnumUpdateState(int venm, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            // The update state is forwarded as a raw int to SelectByEnumUpdateState.
            returnValue = vclsDALTempUpdate.SelectByEnumUpdateState(venm, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// populates a datatable thats passed in by reference 
    /// </summary>
    /// <param name="venm">the enumProcessState the rows need to be</param>
    /// <param name="rdtTempUpdate">a reference to the datatable that will be populated</param>
    /// <returns>true if succesfull, false if unsuccesfull</returns>
    public bool GetRowsByEnumProcessState(int venm, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            // Unlike GetTempUpdateRowsByenmProcessState, this passes the process state as an int
            // and uses a different data-layer select.
            returnValue = vclsDALTempUpdate.SelectByEnumProcessState(venm, ref rdtTempUpdate);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    #endregion

    #region Delete methods

    /// <summary>
    /// deletes all rows that have a matching WFKTempUpdate 
    /// </summary>
    /// <param name="vlngWFK">the FK of the required rows to delete</param>
    /// <returns>returns true if succesful or false if failed</returns>
    public bool DeleteRowsByWFKTempUpdate(long vlngWFK)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            // The data layer deletes every row matching this WFKTempUpdate; a key with no matches
            // is not turned into a failure here.
            returnValue = vclsDALTempUpdate.DeleteByWFKTempUpdate(vlngWFK);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }

    /// <summary>
    /// Deletes the temp-update rows of one company, with no migration check first.
    /// </summary>
    public bool DeleteRowsByWFKCompany(long vlngWFK)
    {
        bool returnValue = true;
        clsDALTempUpdate vclsDALTempUpdate = new clsDALTempUpdate();

        try
        {
            returnValue = vclsDALTempUpdate.DeleteByWFKCompany(vlngWFK);
        }
        catch (SqlException e)
        { returnValue = false; throw e; }
        catch (Exception e)
        { returnValue = false; throw e; }

        return returnValue;
    }	
    #endregion
    #endregion

}
}
