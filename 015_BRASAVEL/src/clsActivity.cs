/*
 * Creates, reads, updates and deletes activity records, and schedules recurring activities against
 * a pay calendar. Thin wrappers pass calls to clsDALActivity, running validation before inserts
 * and updates. SaveActivity saves an activity and, when it is new, a company or section link row
 * in one transaction. For recurring work, SaveActivityRecord leads to weekly or monthly builders
 * that call SaveOneOffActivity once per occurrence. Each occurrence's due date is moved by
 * working-day rules and then saved, and the same input row is rewritten on every pass.
 * GetNextActivity projects the next occurrence from the latest stored one, and the sequence
 * methods shift, reassign or delete runs of view rows one at a time.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using DORVAVO;
using GalneRen.Generic;
using GalneRen.Payroll;
using GalneRen.Payroll.Enums;
using GalneRen.Payroll.Calendar;
using GalneRen.Payroll.Calendar.Enums;
using GalneRen.Payroll.Calendar.EnumConversion;
using SectionDAL = DORVAVO;
using DayOfWeek = GalneRen.Payroll.Calendar.Enums.DayOfWeek;
using clsEnumConversion = GalneRen.Payroll.Calendar.EnumConversion.clsEnumConversion;

namespace BRASAVEL
{
  /// <summary>
  /// The class has no fields, so the methods that create another clsActivity to call into behave
  /// the same as calling on this instance. The wrappers catch SqlException and Exception, set their
  /// flag to false and rethrow, so a false set in a catch never reaches the caller. A false return
  /// comes only from a data-layer, lookup or validation result.
  /// </summary>
  public class clsActivity
  {
    /// <summary>
    /// Gives each listed column a neutral starting value: keys and enum codes 0, text empty,
    /// durations 0.0, the recurring flag false and every date dtm_DEFAULT_VALUE. lngPKActivity is
    /// not set, so the row keeps whatever key it already has. The method returns true unless an
    /// assignment throws, and in that case the exception is rethrown.
    /// </summary>
    public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityRow rdrActivity)
    {
      bool blnSuccess = true;
      try
      {
        rdrActivity.lngFKLUActivityType = 0;
        rdrActivity.lngFKLUPayFrequency = 0;
        rdrActivity.lngFKCreatedBy = 0;
        rdrActivity.lngFKAssignedTo = 0;
        rdrActivity.lngFKOwner = 0;
        rdrActivity.lngenmAction = 0;
        rdrActivity.lngenmProgress = 0;
        rdrActivity.lngenmState = 0;
        rdrActivity.strSubject = "";
        rdrActivity.strDescription = "";
        rdrActivity.dtmDueDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrActivity.blnRecurringActivity = false;
        rdrActivity.dblEstimatedDuration = 0.0;
        rdrActivity.dblActualDuration = 0.0;
        rdrActivity.dtmActualStart = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrActivity.dtmActualEnd = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrActivity.dtmCreatedOn = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrActivity.dtmModifiedOn = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrActivity.lngFKLUActivityGroup = 0;
        rdrActivity.lngenmRecurringType = 0;
        rdrActivity.lngenmDayOfWeek = 0;
        rdrActivity.lngenmWeekInMonth = 0;
        rdrActivity.lngDayInMonth = 0;
        rdrActivity.lngPayWM = 0;
        rdrActivity.dtmPayslipDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrActivity.strTaxYear = "";
        // The two time-of-day duration columns are date-typed, so they take the same date default
        // as the real date columns rather than a zero.
        rdrActivity.dtmTimeEstimatedDuration = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        rdrActivity.dtmTimeActualDuration = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills rdtActivity with the row whose key is vintPK and returns the data layer's flag.
    /// Callers in this class read index 0 of the table right after a true result, so they rely on
    /// the row landing at index 0 of the table they pass in.
    /// </summary>
    public bool GetActivityRow(int vintPK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectRow(vintPK, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills the passed table through the data layer's unfiltered SelectRows. No filter or paging
    /// is applied at this level.
    /// </summary>
    public bool GetActivityRows(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectRows(ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Deletes one activity by key, with no transaction of its own. The company and section delete
    /// methods call this only after their link row has been removed.
    /// </summary>
    public bool DeleteActivityRow(int vintPK)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteRow(vintPK);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Passes straight to the data layer's DeleteRows, with no filter or confirmation step at this
    /// level. Whatever that call removes is removed.
    /// </summary>
    public bool DeleteActivityRows()
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteRows();
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Runs ValidateActivity before any database work. If validation returns false, no insert is
    /// attempted and the result is false, and the validator has received the message list by ref.
    /// On success, rintPKRowJustInserted holds the key the data layer reports.
    /// </summary>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      clsActivityValidate objDALValidate = new clsActivityValidate();

      try
      {
        if (objDALValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
        {
          blnSuccess = objDAL.InsertRow(vdrActivity, ref rintPKRowJustInserted);
        }
        else
        {
          blnSuccess = false;
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Uses the same validate-then-insert order as the overload above, but the insert runs on the
    /// caller's connection and transaction. Committing or rolling back is therefore left to the
    /// caller.
    /// </summary>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      clsActivityValidate objDALValidate = new clsActivityValidate();

      try
      {
        if (objDALValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
        {
          blnSuccess = objDAL.InsertRow(vdrActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
        else
        {
          blnSuccess = false;
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Validates first and updates only when validation passes; a false from either step comes back
    /// as false. The sequence update methods call this, so every shifted activity is validated
    /// before it is written.
    /// </summary>
    public bool UpdateRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      clsActivityValidate objDALValidate = new clsActivityValidate();
      try
      {
        if (objDALValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
        {
          blnSuccess = objDAL.UpdateRow(vdrActivity);
        }
        else
        {
          blnSuccess = false;
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Performs a validated update on the caller's connection and transaction. The caller owns the
    /// commit and the rollback.
    /// </summary>
    public bool UpdateRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      clsActivityValidate objDALValidate = new clsActivityValidate();
      try
      {
        if (objDALValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
        {
          blnSuccess = objDAL.UpdateRow(vdrActivity, ref rcnn, ref rtrn);
        }
        else
        {
          blnSuccess = false;
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Chooses by key: lngPKActivity above 0 updates that row, while 0 or less inserts it and
    /// returns the new key in rintPKRowJustInserted. Unlike InsertRow and UpdateRow, this goes to
    /// the data layer without calling ValidateActivity. The message list is accepted but not used
    /// here.
    /// </summary>
    public bool SaveRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {

        if (vdrActivity.lngPKActivity > 0)
        {
          blnSuccess = objDAL.UpdateRow(vdrActivity);
        }
        else
        {
          blnSuccess = objDAL.InsertRow(vdrActivity, ref rintPKRowJustInserted);
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Transactional form of SaveRow, used by both SaveActivity overloads. When the key is above 0,
    /// rintPKRowJustInserted is left as passed in. SaveActivity reads that value only in its insert
    /// branch.
    /// </summary>
    public bool SaveRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {

        if (vdrActivity.lngPKActivity > 0)
        {
          blnSuccess = objDAL.UpdateRow(vdrActivity, ref rcnn, ref rtrn);
        }
        else
        {
          blnSuccess = objDAL.InsertRow(vdrActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Each GetRowsBy method fills the table with the rows the matching data-layer select returns
    /// for vintFK. This one filters on the activity type key.
    /// </summary>
    public bool GetRowsByFKLUActivityType(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectByFKLUActivityType(vintFK, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool GetRowsByFKLUPayFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectByFKLUPayFrequency(vintFK, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Same pattern as the other GetRowsBy methods, filtering on the key of the creator.
    /// </summary>
    public bool GetRowsByFKCreatedBy(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectByFKCreatedBy(vintFK, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool GetRowsByFKAssignedTo(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectByFKAssignedTo(vintFK, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool GetRowsByFKOwner(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectByFKOwner(vintFK, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool GetRowsByFKLUActivityGroup(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectByFKLUActivityGroup(vintFK, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Each DeleteRowsBy method removes the activities the matching data-layer delete finds for
    /// vintFK, in one call, with no link-row cleanup and no transaction here. This one matches the
    /// activity type key.
    /// </summary>
    public bool DeleteRowsByFKLUActivityType(int vintFK)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteByFKLUActivityType(vintFK);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool DeleteRowsByFKLUPayFrequency(int vintFK)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteByFKLUPayFrequency(vintFK);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool DeleteRowsByFKCreatedBy(int vintFK)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteByFKCreatedBy(vintFK);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool DeleteRowsByFKAssignedTo(int vintFK)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteByFKAssignedTo(vintFK);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool DeleteRowsByFKOwner(int vintFK)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteByFKOwner(vintFK);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool DeleteRowsByFKLUActivityGroup(int vintFK)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.DeleteByFKLUActivityGroup(vintFK);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills the extended view table from the filter object. All filtering is done by the data
    /// layer's SelectRows overload that takes clsDALActivityFilters.
    /// </summary>
    public bool GetActivityCompanyLinkRows(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectRows(ref rdtActivity, vobjDALActivityFilters);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Like GetActivityCompanyLinkRows, but uses the data layer's user-activity select with the
    /// same filter object.
    /// </summary>
    public bool GetUserActivityCompanyLinkRows(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectUserActivityRows(ref rdtActivity, vobjDALActivityFilters);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool GetActivities(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectActivities(ref rdtActivity, vobjDALActivityFilters);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills the view table through the data layer's SelectLastRow with the filters. Which row
    /// counts as last is decided there.
    /// </summary>
    public bool GetLastActivityCompanyLinkRow(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectLastRow(ref rdtActivity, vobjDALActivityFilters);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills rdtActivity with the newest activity the data layer finds for the company and activity
    /// type. GetNextActivity reads index 0 of this table straight afterwards, so an empty result
    /// makes that read throw.
    /// </summary>
    public bool GetLatestActivityByCompanyAndActivityType(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity, int vintPKCompany, int vintPKLUActivityType)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectLatestActivityByCompanyAndActivityType(ref rdtActivity, vintPKCompany, vintPKLUActivityType);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills the KPI result table through the data layer's filter-and-count select, which takes no
    /// filter argument at this level.
    /// </summary>
    public bool GetActivityRowsForKPIs(ref DORVAVO.Datasets.Extended.dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectRowsForFilterAndCount(ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// User-scoped counterpart of GetActivityRowsForKPIs; the filter object is passed through
    /// unchanged.
    /// </summary>
    public bool GetUserActivityRowsForKPIs(ref DORVAVO.Datasets.Extended.dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectUserActivityRowsForFilterAndCount(ref rdtActivity, vobjDALActivityFilters);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool InsertActivityRecordAtEndOfSequence()
    {
      bool blnSuccess = true;

      return blnSuccess;
    }


    #region SavingActivities
    /// <summary>
    /// Saves one activity and, when it is new, a company link row, on one connection and
    /// transaction opened here. A key above 0 reloads the stored row and lays the input over it;
    /// otherwise a new row is filled from the input. The transaction commits only after the
    /// activity and, for inserts, the link both save. Any false result rolls back and returns
    /// false, and a thrown exception rolls back and is rethrown.
    /// </summary>
    public bool SaveActivity(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      clsActivity objBLLActivity = new clsActivity();
      clsCompanyActivity objBLLCompanyActivity = new clsCompanyActivity();
      clsConnection objBLLConnection = new clsConnection();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable dtActivity = new DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityRow drActivity;
      DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityDataTable dtCompanyActivity = new DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityDataTable();
      DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow drCompanyActivity;
      string strConnection = "";

      // Variables for a SqlTransaction
      SqlConnection cnn;
      SqlTransaction trn = null;
      int intPKActivityJustInserted = 0;
      int intPKActivity = 0;
      bool blnInsert = false;


      try
      {
        //Set the Connection Object
        objBLLConnection.GetConnectionString(ref strConnection);
        cnn = new SqlConnection(strConnection);
        // The command is attached to the transaction but runs nothing itself. All the work goes
        // through SaveRow, with cnn and trn passed by ref.
        SqlCommand cmmd = cnn.CreateCommand();

        cnn.Open();
        trn = cnn.BeginTransaction();
        cmmd.Transaction = trn;

        // The stored row is loaded by GetActivityRow, which is not given cnn or trn. If no row
        // comes back for the key, Rows[0] throws and the catch below rolls back.
        if (vdrActivity.lngPKActivity > 0)
        {
          intPKActivity = vdrActivity.lngPKActivity;
          objBLLActivity.GetActivityRow(intPKActivity, ref dtActivity);
          drActivity = dtActivity.Rows[0] as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
          // Copying onto the loaded row keeps its key and any column the transfer leaves alone,
          // and turns nulls in the input into defaults. The transfer's flag gates the save below.
          blnSuccess = TransferActivityValuesToActivity(ref vdrActivity, ref drActivity);
        }
        else
        {
          // The insert branch reads each typed column of vdrActivity directly. A DBNull column
          // there therefore raises the typed-dataset exception instead of getting a default as the
          // update branch does. The new row's key is not copied from the input.
          blnInsert = true;
          drActivity = dtActivity.NewRow() as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
          drActivity.blnRecurringActivity = vdrActivity.blnRecurringActivity;
          drActivity.dblActualDuration = vdrActivity.dblActualDuration;
          drActivity.dblEstimatedDuration = vdrActivity.dblEstimatedDuration;
          drActivity.dtmTimeActualDuration = vdrActivity.dtmTimeActualDuration;
          drActivity.dtmTimeEstimatedDuration = vdrActivity.dtmTimeEstimatedDuration;
          drActivity.dtmActualEnd = vdrActivity.dtmActualEnd;
          drActivity.dtmActualStart = vdrActivity.dtmActualStart;
          drActivity.dtmCreatedOn = vdrActivity.dtmCreatedOn;
          drActivity.dtmDueDate = vdrActivity.dtmDueDate;
          drActivity.dtmModifiedOn = vdrActivity.dtmModifiedOn;
          drActivity.lngenmAction = vdrActivity.lngenmAction;
          drActivity.lngenmProgress = vdrActivity.lngenmProgress;
          drActivity.lngenmState = vdrActivity.lngenmState;
          drActivity.lngFKAssignedTo = vdrActivity.lngFKAssignedTo;
          drActivity.lngFKCreatedBy = vdrActivity.lngFKCreatedBy;
          drActivity.lngFKLUActivityGroup = vdrActivity.lngFKLUActivityGroup;
          drActivity.lngFKLUActivityType = vdrActivity.lngFKLUActivityType;
          drActivity.lngFKLUPayFrequency = vdrActivity.lngFKLUPayFrequency;
          drActivity.lngFKOwner = vdrActivity.lngFKOwner;
          drActivity.strDescription = vdrActivity.strDescription;
          drActivity.strSubject = vdrActivity.strSubject;
          drActivity.lngenmRecurringType = vdrActivity.lngenmRecurringType;
          drActivity.lngenmDayOfWeek = vdrActivity.lngenmDayOfWeek;
          drActivity.lngenmWeekInMonth = vdrActivity.lngenmWeekInMonth;
          drActivity.lngDayInMonth = vdrActivity.lngDayInMonth;
          drActivity.lngPayWM = vdrActivity.lngPayWM;
          drActivity.dtmPayslipDate = vdrActivity.dtmPayslipDate;
          drActivity.strTaxYear = vdrActivity.strTaxYear;

        }


        if (blnSuccess)
        {
          // On insert, intPKActivityJustInserted receives the new activity key, which becomes the
          // link row's activity key. This is why the link can only be built after the activity
          // save succeeds inside the same transaction.
          if (objBLLActivity.SaveRow(drActivity, ref intPKActivityJustInserted, ref rlsBLLError, ref cnn, ref trn))
          {
            if (blnInsert)
            {
              drCompanyActivity = dtCompanyActivity.NewRow() as DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow;
              drCompanyActivity.lngFKActivity = intPKActivityJustInserted;
              drCompanyActivity.lngFKCompany = vdrCompanyActivity.lngFKCompany;

              // The link save reuses intPKActivityJustInserted as its output key and overwrites
              // the activity key. Nothing reads that variable afterwards.
              if (objBLLCompanyActivity.SaveRow(drCompanyActivity, ref intPKActivityJustInserted, ref rlsBLLError, ref cnn, ref trn))
              {
                trn.Commit();
                blnSuccess = true;
              }
              else
              {
                trn.Rollback();
                blnSuccess = false;
              }
            }
            else
            {
              // An update needs no new link row, so a successful activity save is committed at
              // once.
              trn.Commit();
            }
          }
          else
          {
            trn.Rollback();
            blnSuccess = false;
          }
        }
        // Close is reached after both the commit and the rollback paths, but not when an exception
        // goes to the catch blocks below.
        cnn.Close();
      }
      catch (SqlException)
      {
        trn.Rollback();
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        trn.Rollback();
        blnSuccess = false;
        throw;
      }

      return blnSuccess;

    }

    /// <summary>
    /// Same flow as the company overload, except that a new activity gets a section link row
    /// carrying vdrSectionActivity.lngFKSection. vdrSectionActivity is read only in the insert
    /// branch.
    /// </summary>
    public bool SaveActivity(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      clsActivity objBLLActivity = new clsActivity();
      clsSectionActivity objBLLSectionActivity = new clsSectionActivity();
      clsConnection objBLLConnection = new clsConnection();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable dtActivity = new DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityRow drActivity;
      DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable dtSectionActivity = new DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable();
      DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow drSectionActivity;
      string strConnection = "";

      // Variables for a SqlTransaction
      SqlConnection cnn;
      SqlTransaction trn = null;
      int intPKActivityJustInserted = 0;
      int intPKActivity = 0;
      bool blnInsert = false;


      try
      {
        //Set the Connection Object
        objBLLConnection.GetConnectionString(ref strConnection);
        cnn = new SqlConnection(strConnection);
        SqlCommand cmmd = cnn.CreateCommand();

        cnn.Open();
        trn = cnn.BeginTransaction();
        cmmd.Transaction = trn;

        if (vdrActivity.lngPKActivity > 0)
        {
          intPKActivity = vdrActivity.lngPKActivity;
          objBLLActivity.GetActivityRow(intPKActivity, ref dtActivity);
          drActivity = dtActivity.Rows[0] as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
          // As in the company overload, the transfer result decides whether any save is attempted.
          blnSuccess = TransferActivityValuesToActivity(ref vdrActivity, ref drActivity);
        }
        else
        {
          blnInsert = true;
          drActivity = dtActivity.NewRow() as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
          drActivity.blnRecurringActivity = vdrActivity.blnRecurringActivity;
          drActivity.dblActualDuration = vdrActivity.dblActualDuration;
          drActivity.dblEstimatedDuration = vdrActivity.dblEstimatedDuration;
          drActivity.dtmTimeActualDuration = vdrActivity.dtmTimeActualDuration;
          drActivity.dtmTimeEstimatedDuration = vdrActivity.dtmTimeEstimatedDuration;
          drActivity.dtmActualEnd = vdrActivity.dtmActualEnd;
          drActivity.dtmActualStart = vdrActivity.dtmActualStart;
          drActivity.dtmCreatedOn = vdrActivity.dtmCreatedOn;
          drActivity.dtmDueDate = vdrActivity.dtmDueDate;
          drActivity.dtmModifiedOn = vdrActivity.dtmModifiedOn;
          drActivity.lngenmAction = vdrActivity.lngenmAction;
          drActivity.lngenmProgress = vdrActivity.lngenmProgress;
          drActivity.lngenmState = vdrActivity.lngenmState;
          drActivity.lngFKAssignedTo = vdrActivity.lngFKAssignedTo;
          drActivity.lngFKCreatedBy = vdrActivity.lngFKCreatedBy;
          drActivity.lngFKLUActivityGroup = vdrActivity.lngFKLUActivityGroup;
          drActivity.lngFKLUActivityType = vdrActivity.lngFKLUActivityType;
          drActivity.lngFKLUPayFrequency = vdrActivity.lngFKLUPayFrequency;
          drActivity.lngFKOwner = vdrActivity.lngFKOwner;
          drActivity.strDescription = vdrActivity.strDescription;
          drActivity.strSubject = vdrActivity.strSubject;
          drActivity.lngenmRecurringType = vdrActivity.lngenmRecurringType;
          drActivity.lngenmDayOfWeek = vdrActivity.lngenmDayOfWeek;
          drActivity.lngenmWeekInMonth = vdrActivity.lngenmWeekInMonth;
          drActivity.lngDayInMonth = vdrActivity.lngDayInMonth;
          drActivity.lngPayWM = vdrActivity.lngPayWM;
          drActivity.dtmPayslipDate = vdrActivity.dtmPayslipDate;
          drActivity.strTaxYear = vdrActivity.strTaxYear;

        }


        if (blnSuccess)
        {
          // The activity is saved first, so its new key exists before the section link row refers
          // to it.
          if (objBLLActivity.SaveRow(drActivity, ref intPKActivityJustInserted, ref rlsBLLError, ref cnn, ref trn))
          {
            if (blnInsert)
            {
              drSectionActivity = dtSectionActivity.NewRow() as DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow;
              drSectionActivity.lngFKActivity = intPKActivityJustInserted;
              drSectionActivity.lngFKSection = vdrSectionActivity.lngFKSection;

              // The link row and the activity commit together, or neither does.
              if (objBLLSectionActivity.SaveRow(drSectionActivity, ref intPKActivityJustInserted, ref rlsBLLError, ref cnn, ref trn))
              {
                trn.Commit();
                blnSuccess = true;
              }
              else
              {
                trn.Rollback();
                blnSuccess = false;
              }
            }
            else
            {
              trn.Commit();
            }
          }
          else
          {
            trn.Rollback();
            blnSuccess = false;
          }
        }
        cnn.Close();
      }
      catch (SqlException)
      {
        trn.Rollback();
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        trn.Rollback();
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Copies each listed column from source to target and writes a fixed default when the source
    /// column is null: false for the flag, 0 or 0.0 for keys, codes and durations, an empty string
    /// for text and dtm_DEFAULT_VALUE for dates. The key and the two time-duration columns are not
    /// copied, so the target keeps its own values for them.
    /// </summary>
    private bool TransferActivityValuesToActivity(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityRow rdrActivitySource, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityRow rdrActivityTarget)
    {

      bool blnSuccess = true;
      try
      {
        // IsNull takes the column name as a string, so a renamed column makes this throw at run
        // time instead of failing to compile.
        if (rdrActivitySource.IsNull("blnRecurringActivity"))
        {
          rdrActivityTarget.blnRecurringActivity = false;
        }
        else
        {
          rdrActivityTarget.blnRecurringActivity = rdrActivitySource.blnRecurringActivity;
        }
        if (rdrActivitySource.IsNull("dblActualDuration"))
        {
          rdrActivityTarget.dblActualDuration = 0.0;
        }
        else
        {
          rdrActivityTarget.dblActualDuration = rdrActivitySource.dblActualDuration;
        }
        if (rdrActivitySource.IsNull("dblEstimatedDuration"))
        {
          rdrActivityTarget.dblEstimatedDuration = 0.0;
        }
        else
        {
          rdrActivityTarget.dblEstimatedDuration = rdrActivitySource.dblEstimatedDuration;
        }
        if (rdrActivitySource.IsNull("dtmActualEnd"))
        {
          rdrActivityTarget.dtmActualEnd = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }
        else
        {
          rdrActivityTarget.dtmActualEnd = rdrActivitySource.dtmActualEnd;
        }
        if (rdrActivitySource.IsNull("dtmActualStart"))
        {
          rdrActivityTarget.dtmActualStart = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }
        else
        {
          rdrActivityTarget.dtmActualStart = rdrActivitySource.dtmActualStart;
        }
        if (rdrActivitySource.IsNull("dtmCreatedOn"))
        {
          rdrActivityTarget.dtmCreatedOn = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }
        else
        {
          rdrActivityTarget.dtmCreatedOn = rdrActivitySource.dtmCreatedOn;
        }
        if (rdrActivitySource.IsNull("dtmDueDate"))
        {
          rdrActivityTarget.dtmDueDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }
        else
        {
          rdrActivityTarget.dtmDueDate = rdrActivitySource.dtmDueDate;
        }
        if (rdrActivitySource.IsNull("dtmModifiedOn"))
        {
          rdrActivityTarget.dtmModifiedOn = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }
        else
        {
          rdrActivityTarget.dtmModifiedOn = rdrActivitySource.dtmModifiedOn;
        }
        if (rdrActivitySource.IsNull("lngenmAction"))
        {
          rdrActivityTarget.lngenmAction = 0;
        }
        else
        {
          rdrActivityTarget.lngenmAction = rdrActivitySource.lngenmAction;
        }
        if (rdrActivitySource.IsNull("lngenmProgress"))
        {
          rdrActivityTarget.lngenmProgress = 0;
        }
        else
        {
          rdrActivityTarget.lngenmProgress = rdrActivitySource.lngenmProgress;
        }
        if (rdrActivitySource.IsNull("lngenmState"))
        {
          rdrActivityTarget.lngenmState = 0;
        }
        else
        {
          rdrActivityTarget.lngenmState = rdrActivitySource.lngenmState;
        }
        if (rdrActivitySource.IsNull("lngFKAssignedTo"))
        {
          rdrActivityTarget.lngFKAssignedTo = 0;
        }
        else
        {
          rdrActivityTarget.lngFKAssignedTo = rdrActivitySource.lngFKAssignedTo;
        }
        if (rdrActivitySource.IsNull("lngFKCreatedBy"))
        {
          rdrActivityTarget.lngFKCreatedBy = 0;
        }
        else
        {
          rdrActivityTarget.lngFKCreatedBy = rdrActivitySource.lngFKCreatedBy;
        }
        if (rdrActivitySource.IsNull("lngFKLUActivityGroup"))
        {
          rdrActivityTarget.lngFKLUActivityGroup = 0;
        }
        else
        {
          rdrActivityTarget.lngFKLUActivityGroup = rdrActivitySource.lngFKLUActivityGroup;
        }
        if (rdrActivitySource.IsNull("lngFKLUActivityType"))
        {
          rdrActivityTarget.lngFKLUActivityType = 0;
        }
        else
        {
          rdrActivityTarget.lngFKLUActivityType = rdrActivitySource.lngFKLUActivityType;
        }
        if (rdrActivitySource.IsNull("lngFKLUPayFrequency"))
        {
          rdrActivityTarget.lngFKLUPayFrequency = 0;
        }
        else
        {
          rdrActivityTarget.lngFKLUPayFrequency = rdrActivitySource.lngFKLUPayFrequency;
        }
        if (rdrActivitySource.IsNull("lngFKOwner"))
        {
          rdrActivityTarget.lngFKOwner = 0;
        }
        else
        {
          rdrActivityTarget.lngFKOwner = rdrActivitySource.lngFKOwner;
        }
        if (rdrActivitySource.IsNull("strDescription"))
        {
          rdrActivityTarget.strDescription = "";
        }
        else
        {
          rdrActivityTarget.strDescription = rdrActivitySource.strDescription;
        }
        if (rdrActivitySource.IsNull("strSubject"))
        {
          rdrActivityTarget.strSubject = "";
        }
        else
        {
          rdrActivityTarget.strSubject = rdrActivitySource.strSubject;
        }
        if (rdrActivitySource.IsNull("lngenmRecurringType"))
        {
          rdrActivityTarget.lngenmRecurringType = 0;
        }
        else
        {
          rdrActivityTarget.lngenmRecurringType = rdrActivitySource.lngenmRecurringType;
        }
        if (rdrActivitySource.IsNull("lngenmDayOfWeek"))
        {
          rdrActivityTarget.lngenmDayOfWeek = 0;
        }
        else
        {
          rdrActivityTarget.lngenmDayOfWeek = rdrActivitySource.lngenmDayOfWeek;
        }
        if (rdrActivitySource.IsNull("lngenmWeekInMonth"))
        {
          rdrActivityTarget.lngenmWeekInMonth = 0;
        }
        else
        {
          rdrActivityTarget.lngenmWeekInMonth = rdrActivitySource.lngenmWeekInMonth;
        }
        if (rdrActivitySource.IsNull("lngDayInMonth"))
        {
          rdrActivityTarget.lngDayInMonth = 0;
        }
        else
        {
          rdrActivityTarget.lngDayInMonth = rdrActivitySource.lngDayInMonth;
        }
        if (rdrActivitySource.IsNull("lngPayWM"))
        {
          rdrActivityTarget.lngPayWM = 0;
        }
        else
        {
          rdrActivityTarget.lngPayWM = rdrActivitySource.lngPayWM;
        }
        if (rdrActivitySource.IsNull("dtmPayslipDate"))
        {
          rdrActivityTarget.dtmPayslipDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }
        else
        {
          rdrActivityTarget.dtmPayslipDate = rdrActivitySource.dtmPayslipDate;
        }
        if (rdrActivitySource.IsNull("strTaxYear"))
        {
          rdrActivityTarget.strTaxYear = "";
        }
        else
        {
          rdrActivityTarget.strTaxYear = rdrActivitySource.strTaxYear;
        }

      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }
    #endregion

    /// <summary>
    /// Removes the company link first and the activity second, and commits only when both return
    /// true. If the link delete returns false, the activity delete is not attempted. Either false
    /// rolls back and returns false.
    /// </summary>
    public bool DeleteActivityAndCompanyActivity(int intPKActivity, int intPKCompanyActivity, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      clsActivity objBLLActivity = new clsActivity();
      clsCompanyActivity objBLLCompanyActivity = new clsCompanyActivity();
      clsConnection objBLLConnection = new clsConnection();
      string strConnection = "";

      // Variables for a SqlTransaction
      SqlTransaction trn = null;


      try
      {
        //Set the Connection Object
        objBLLConnection.GetConnectionString(ref strConnection);
        SqlConnection cnn = new SqlConnection(strConnection);
        SqlCommand cmmd = cnn.CreateCommand();

        cnn.Open();
        trn = cnn.BeginTransaction();
        cmmd.Transaction = trn;

        if (objBLLCompanyActivity.DeleteCompanyActivityRow(intPKCompanyActivity))
        {
          if (objBLLActivity.DeleteActivityRow(intPKActivity))
          {
            trn.Commit();
            blnSuccess = true;
          }
          else
          {
            trn.Rollback();
            blnSuccess = false;
          }
        }
        else
        {
          trn.Rollback();
          blnSuccess = false;
        }
        cnn.Close();
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Handles each view row on its own. For each row the same connection is opened, a new
    /// transaction begun, the link and then the activity deleted, and the transaction committed or
    /// rolled back before the connection closes. A failed row adds a Critical message and the loop
    /// goes on, so rows committed earlier stay deleted. The flag is set per row and reports the
    /// last row; an empty table returns true.
    /// </summary>
    public bool DeleteActivitiesAndCompanyActivitiesInSequence(DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable vdtActivity, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      clsActivity objBLLActivity = new clsActivity();
      clsCompanyActivity objBLLCompanyActivity = new clsCompanyActivity();
      clsConnection objBLLConnection = new clsConnection();
      clsBLLMessage objBLLMessage;
      string strConnection = "";

      // Variables for a SqlTransaction
      SqlTransaction trn = null;


      try
      {
        //Set the Connection Object
        objBLLConnection.GetConnectionString(ref strConnection);
        SqlConnection cnn = new SqlConnection(strConnection);
        SqlCommand cmmd = cnn.CreateCommand();

        foreach (DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow drActivity in vdtActivity.Rows)
        {
          // Reopening works because the connection was closed at the end of the previous pass. An
          // exception part way through a row skips that close.
          cnn.Open();
          trn = cnn.BeginTransaction();
          cmmd.Transaction = trn;

          if (objBLLCompanyActivity.DeleteCompanyActivityRow(drActivity.lngPKCompanyActivity))
          {
            if (objBLLActivity.DeleteActivityRow(drActivity.lngPKActivity))
            {
              trn.Commit();
              blnSuccess = true;
            }
            else
            {
              trn.Rollback();
              blnSuccess = false;
              objBLLMessage = new clsBLLMessage();
              objBLLMessage.MessageTitle = "Delete Error";
              // The message shows the view row's due date in the current culture's short date
              // format and uses the subject as its location.
              objBLLMessage.MessageDescription = "An error was encountered when deleting activity of " + drActivity.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
              objBLLMessage.MessageLocation = drActivity.strSubject;
              objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
              rlsBLLError.Add(objBLLMessage);
            }
          }
          else
          {
            trn.Rollback();
            blnSuccess = false;
            objBLLMessage = new clsBLLMessage();
            objBLLMessage.MessageTitle = "Delete Error";
            objBLLMessage.MessageDescription = "An error was encountered when deleting activity of " + drActivity.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
            objBLLMessage.MessageLocation = drActivity.strSubject;
            objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
            rlsBLLError.Add(objBLLMessage);
          }
          cnn.Close();
        }


      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Section twin of DeleteActivityAndCompanyActivity: the section link goes first, then the
    /// activity, and both must return true for a commit.
    /// </summary>
    public bool DeleteActivityAndSectionActivity(int intPKActivity, int intPKSectionActivity, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      clsActivity objBLLActivity = new clsActivity();
      clsSectionActivity objBLLSectionActivity = new clsSectionActivity();
      clsConnection objBLLConnection = new clsConnection();
      string strConnection = "";

      // Variables for a SqlTransaction
      SqlTransaction trn = null;


      try
      {
        //Set the Connection Object
        objBLLConnection.GetConnectionString(ref strConnection);
        SqlConnection cnn = new SqlConnection(strConnection);
        SqlCommand cmmd = cnn.CreateCommand();

        cnn.Open();
        trn = cnn.BeginTransaction();
        cmmd.Transaction = trn;

        if (objBLLSectionActivity.DeleteSectionActivityRow(intPKSectionActivity))
        {
          if (objBLLActivity.DeleteActivityRow(intPKActivity))
          {
            trn.Commit();
            blnSuccess = true;
          }
          else
          {
            trn.Rollback();
            blnSuccess = false;
          }
        }
        else
        {
          trn.Rollback();
          blnSuccess = false;
        }
        cnn.Close();
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Section twin of the company sequence delete. Each row reads lngPKSectionActivity from the
    /// view row and follows the same per-row open, transaction, commit-or-rollback and close cycle.
    /// </summary>
    public bool DeleteActivitiesAndSectionActivitiesInSequence(DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable vdtActivity, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      clsActivity objBLLActivity = new clsActivity();
      clsSectionActivity objBLLSectionActivity = new clsSectionActivity();
      clsConnection objBLLConnection = new clsConnection();
      clsBLLMessage objBLLMessage;
      string strConnection = "";

      // Variables for a SqlTransaction
      SqlTransaction trn = null;


      try
      {
        //Set the Connection Object
        objBLLConnection.GetConnectionString(ref strConnection);
        SqlConnection cnn = new SqlConnection(strConnection);
        SqlCommand cmmd = cnn.CreateCommand();

        foreach (DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow drActivity in vdtActivity.Rows)
        {
          cnn.Open();
          trn = cnn.BeginTransaction();
          cmmd.Transaction = trn;

          if (objBLLSectionActivity.DeleteSectionActivityRow(drActivity.lngPKSectionActivity))
          {
            if (objBLLActivity.DeleteActivityRow(drActivity.lngPKActivity))
            {
              trn.Commit();
              blnSuccess = true;
            }
            else
            {
              trn.Rollback();
              blnSuccess = false;
              objBLLMessage = new clsBLLMessage();
              objBLLMessage.MessageTitle = "Delete Error";
              objBLLMessage.MessageDescription = "An error was encountered when deleting activity of " + drActivity.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
              objBLLMessage.MessageLocation = drActivity.strSubject;
              objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
              rlsBLLError.Add(objBLLMessage);
            }
          }
          else
          {
            trn.Rollback();
            blnSuccess = false;
            objBLLMessage = new clsBLLMessage();
            objBLLMessage.MessageTitle = "Delete Error";
            objBLLMessage.MessageDescription = "An error was encountered when deleting activity of " + drActivity.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
            objBLLMessage.MessageLocation = drActivity.strSubject;
            objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
            rlsBLLError.Add(objBLLMessage);
          }
          cnn.Close();
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    public bool MoveDueDateIfFallsOnNonWorkingDay(ref DateTime rdtmDueDate, DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity)
    {
      /////////////////////////////////////////
      //<summary>
      //Checks a date of the due date of an activity. If it falls on a day that is deemed a non 
      //working day and the due date is restricted to falling on a working day then it is rescheduled 
      //according to the reschedule action of the activity type.
      //</summary>
      //<returns>true if code executed correctly</returns>
      clsDate objBLLDate = new clsDate();
      // None of the company calendar objects created here is read by this method; only clsDate is
      // used.
      clsCompanyMonth objBLLCompanyMonth = new clsCompanyMonth();
      clsCompanyWeek objBLLCompanyWeek = new clsCompanyWeek();
      clsCompanyTwoWeek objBLLCompanyTwoWeek = new clsCompanyTwoWeek();
      clsCompanyFourWeek objBLLCompanyFourWeek = new clsCompanyFourWeek();
      DateTime dtmWorkingDay = new DateTime();

      try
      {

        // Action 3 treats the incoming date as an anchor. The anchor is moved back to a working
        // day if needed and then shifted by lngPositionRelativeToPayslipDate days. The date is
        // then pushed further by the non-working days counted in between, and finally pulled back
        // to a working day. Example: working anchor D, position +3, gives D+3. If clsDate counts 1
        // non-working day between D and D+3, the date becomes D+4; if D+4 is not a working day, it
        // moves to the first working day before it.
        if (vdrLUActivityType.lngenmRescheduleAction == 3)
        {
          dtmWorkingDay = rdtmDueDate;
          if (!objBLLDate.DateFallsOnWorkingDay(dtmWorkingDay))
          {
            dtmWorkingDay = objBLLDate.GetFirstWorkingDayBeforeDate(dtmWorkingDay);
            // The offset is measured from the working-day anchor, not from the original date. An
            // anchor that falls on a non-working day first loses the days back to the previous
            // working day.
            rdtmDueDate = dtmWorkingDay.AddDays(vdrLUActivityType.lngPositionRelativeToPayslipDate);
          }
          else
          {
            rdtmDueDate = dtmWorkingDay.AddDays(vdrLUActivityType.lngPositionRelativeToPayslipDate);
          }

          // Position 0 leaves the date on the anchor, with no count added.
          if (vdrLUActivityType.lngPositionRelativeToPayslipDate > 0)
          {
            rdtmDueDate = rdtmDueDate.AddDays(objBLLDate.GetNumberOfNonWorkingDaysBetweenDates(dtmWorkingDay, rdtmDueDate));
          }
          else if (vdrLUActivityType.lngPositionRelativeToPayslipDate < 0)
          {
            // For a negative offset, the count runs from the new date up to the anchor and is
            // subtracted. Example: position -2 from D gives D-2, and 1 non-working day in that
            // span gives D-3.
            rdtmDueDate = rdtmDueDate.AddDays(objBLLDate.GetNumberOfNonWorkingDaysBetweenDates(rdtmDueDate, dtmWorkingDay) * -1);
          }

          // The count-based step can still land on a non-working day. This final check moves it
          // back, never forward, for action 3.
          if (!objBLLDate.DateFallsOnWorkingDay(rdtmDueDate))
          {
            rdtmDueDate = objBLLDate.GetFirstWorkingDayBeforeDate(rdtmDueDate);
          }
        }
        else if (vdrLUActivityType.lngenmRescheduleAction == 1)
        {
          // Action 1 only ever moves a non-working due date earlier; a working day is left as it
          // is.
          if (!objBLLDate.DateFallsOnWorkingDay(rdtmDueDate))
          {
            rdtmDueDate = objBLLDate.GetFirstWorkingDayBeforeDate(rdtmDueDate);
          }
        }
        else if (vdrLUActivityType.lngenmRescheduleAction == 2)
        {
          // Action 2 moves a non-working due date later, to the first working day clsDate finds
          // after it.
          if (!objBLLDate.DateFallsOnWorkingDay(rdtmDueDate))
          {
            rdtmDueDate = objBLLDate.GetFirstWorkingDayAfterDate(rdtmDueDate);
          }
        }



      }
      catch (Exception ex)
      {
        // throw ex rethrows the same exception object but resets its stack trace to this point,
        // unlike the bare throw used by the wrappers.
        throw ex;
      } // try - catch

      // An action value other than 1, 2 or 3 leaves rdtmDueDate unchanged. The method returns true
      // whenever no exception escapes, which is the value the callers test.
      return true;
    }

    /// <summary>
    /// Saves a single occurrence. It looks up the activity type row and moves vdtmDueDate by that
    /// type's working-day rule. It then writes the due date, the payslip date and the tax year from
    /// the payslip date into vdrActivity and calls SaveActivity. vdrActivity is changed in place,
    /// so looping callers carry these values into the next pass. Messages from SaveActivity go into
    /// a local list that is dropped on return.
    /// </summary>
    public bool SaveOneOffActivity(DateTime vdtmDueDate, DateTime vdtmPayslipDate, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity)
    {
      bool blnSuccess = true;
      clsDate objBLLDate = new clsDate();

      try
      {

        clsActivity objBLLActivity = new clsActivity();
        DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable();

        List<clsBLLMessage> objMessageList = new List<clsBLLMessage>();

        // The whole activity type table is loaded on every call and searched in memory. In the
        // sequence builders this happens once per occurrence.
        blnSuccess = GetLUActivityTypeDataTable(ref dtLUActivityType);

        // FirstOrDefault gives null when no type matches lngFKLUActivityType.
        // MoveDueDateIfFallsOnNonWorkingDay then throws on its first read of the type row.
        DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow drLUActivityType =
          (from tblLUActivityTypeRows in dtLUActivityType
           where tblLUActivityTypeRows.lngPKLUActivityType == vdrActivity.lngFKLUActivityType
           select tblLUActivityTypeRows).FirstOrDefault();

        // The type lookup above runs even when loading the table failed; only the date move and
        // the save are gated on that result.
        if (blnSuccess)
        {
          objBLLActivity.MoveDueDateIfFallsOnNonWorkingDay(ref vdtmDueDate, drLUActivityType, vdrActivity);
          vdrActivity.dtmDueDate = vdtmDueDate;
          vdrActivity.dtmPayslipDate = vdtmPayslipDate;
          // The tax year comes from the payslip date, not the due date. A due date moved across a
          // tax-year boundary therefore keeps the payslip date's year.
          vdrActivity.strTaxYear = objBLLDate.GetTaxYearFromDate(vdtmPayslipDate);
          blnSuccess = objBLLActivity.SaveActivity(vdrActivity, vdrCompanyActivity, ref objMessageList);
        }

      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Section twin of the overload above. The only difference is that SaveActivity receives the
    /// section link row, so a new activity is linked to vdrSectionActivity.lngFKSection.
    /// </summary>
    public bool SaveOneOffActivity(DateTime vdtmDueDate, DateTime vdtmPayslipDate, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity)
    {
      bool blnSuccess = true;
      clsDate objBLLDate = new clsDate();

      try
      {
        clsActivity objBLLActivity = new clsActivity();
        DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable();

        List<clsBLLMessage> objMessageList = new List<clsBLLMessage>();

        blnSuccess = GetLUActivityTypeDataTable(ref dtLUActivityType);

        DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow drLUActivityType =
          (from tblLUActivityTypeRows in dtLUActivityType
           where tblLUActivityTypeRows.lngPKLUActivityType == vdrActivity.lngFKLUActivityType
           select tblLUActivityTypeRows).FirstOrDefault();

        if (blnSuccess)
        {
          objBLLActivity.MoveDueDateIfFallsOnNonWorkingDay(ref vdtmDueDate, drLUActivityType, vdrActivity);
          vdrActivity.dtmDueDate = vdtmDueDate;
          vdrActivity.dtmPayslipDate = vdtmPayslipDate;
          vdrActivity.strTaxYear = objBLLDate.GetTaxYearFromDate(vdtmPayslipDate);
          blnSuccess = objBLLActivity.SaveActivity(vdrActivity, vdrSectionActivity, ref objMessageList);
        }

      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills the passed table with every row clsLUActivityType.GetLUActivityTypeRows returns, and
    /// hands back that call's flag.
    /// </summary>
    private bool GetLUActivityTypeDataTable(ref DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType)
    {
      bool blnSucessful = true;
      clsLUActivityType objBLLLUActivityType = new clsLUActivityType();
      try
      {
        blnSucessful = objBLLLUActivityType.GetLUActivityTypeRows(ref rdtLUActivityType);
      }
      catch (SqlException)
      {
        blnSucessful = false;
        throw;
      }
      catch (Exception)
      {
        blnSucessful = false;
        throw;
      }

      return blnSucessful;

    }

    /// <summary>
    /// Maps the pay frequency code to a step. Codes 2, 3 and 4 go to the weekly builder with 7, 14
    /// and 28 days; codes 1, 5, 6 and 7 go to the monthly builder with 1, 3, 6 and 12 months. A
    /// code outside 1 to 7 matches no case and returns true without saving anything.
    /// </summary>
    public bool SaveActivityAndSubsequentActivities(DateTime dtmSeedDate, int intPayFrequency, clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> lsBLLMessages)
    {
      bool blnSuccess = true;
      ///////////////////////////////////////////////
      //<summary>
      //Decides which way the activity will increment and builds a list of subsquent acivities
      //based on the user selection.
      //<summary>
      switch (intPayFrequency)
      {
        case 1: //Monthly
          // Both builders receive the company and section rows. A null section row makes each
          // occurrence link to the company; otherwise it links to the section.
          blnSuccess = createMonthlyActivities(dtmSeedDate, 1, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
          break;
        case 2: //Weekly
          blnSuccess = createWeeklyActivities(dtmSeedDate, PayFrequency.PayFrequencyWeekly, 7, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
          break;
        case 3: //2-weekly
          blnSuccess = createWeeklyActivities(dtmSeedDate, PayFrequency.PayFrequency2Weekly, 14, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
          break;
        case 4://4-weekly
          blnSuccess = createWeeklyActivities(dtmSeedDate, PayFrequency.PayFrequency4Weekly, 28, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
          break;
        case 5://Quarterly
          blnSuccess = createMonthlyActivities(dtmSeedDate, 3, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
          break;
        case 6://Semi-Monthly
          blnSuccess = createMonthlyActivities(dtmSeedDate, 6, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
          break;
        case 7://Annually
          blnSuccess = createMonthlyActivities(dtmSeedDate, 12, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
          break;
      }

      return blnSuccess;
    }

    /// <summary>
    /// intDayCounter starts at one step and the loop runs while it stays under 365. That gives 52
    /// passes for 7 days, 26 for 14 and 13 for 28, with 364 as the last counter value each time.
    /// Each pass saves one occurrence, moves the due and payslip dates on by intDays, and advances
    /// the pay week through IncrementPayWM with intDays / 7 as the step.
    /// </summary>
    private bool createWeeklyActivities(DateTime dtmSeedDate, PayFrequency venmPayFrequency, int intDays, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> lsBLLMessages)
    {
      bool blnSuccess = true;
      int intDayCounter = intDays;
      int intPayWM = vdrActivity.lngPayWM;
      DateTime dtmActivityDueDate = dtmSeedDate;
      String strPayFrequency = "";
      DateTime dtmPayslipDate = dtmSeedDate;
      DateTime dtmTaxYearStart = new DateTime();

      clsPay objPay = new clsPay();
      clsPayFrequency objPayFrequency = new clsPayFrequency();

      try
      {
        // The enum is turned into its description text because GetPayslipDateFromPayPeriod takes
        // the frequency as a string.
        blnSuccess = objPayFrequency.GetPayFrequencyDescriptionFromEnum(venmPayFrequency, ref strPayFrequency);

        if (blnSuccess)
        {
          // Only the first payslip date comes from clsPay, using the seed row's pay week and
          // company; later ones come from adding intDays. vdrCompanyActivity is read here even
          // when saving against a section, so it cannot be null.
          blnSuccess = objPay.GetPayslipDateFromPayPeriod(strPayFrequency, intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate);

          while (intDayCounter < 365)
          {
            // vdrActivity is shared by every pass, and its payslip date and pay week are rewritten
            // before each save. SaveActivity inserts a new activity each time only while this
            // row's key stays 0; a key above 0 would update the same row on every pass.
            vdrActivity.dtmPayslipDate = dtmPayslipDate;

            if (vdrSectionActivity == null)
            {
              SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
            }
            else
            {
              SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrSectionActivity);
            }

            intDayCounter = intDayCounter + intDays;
            dtmActivityDueDate = dtmActivityDueDate.AddDays(intDays);
            dtmPayslipDate = dtmPayslipDate.AddDays(intDays);
            // The pay week is advanced using the payslip date already moved on, so
            // IncrementPayWM's restart test sees the date of the occurrence being numbered.
            // Example: weekly at 52, with the new date on or after one year past clsConstTaxYear's
            // tax year start, becomes 1.
            intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, venmPayFrequency, intDays / 7);
            vdrActivity.lngPayWM = intPayWM;
          }
        }

      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Picks the monthly placement rule from the selection flags in a fixed order: payslip-aligned,
    /// last day of month, specific day, then specific week and day. The first true flag wins even
    /// if others are set. With none set, nothing is saved and false is returned.
    /// intMonthlyIncrement is passed through unchanged as the month step.
    /// </summary>
    private bool createMonthlyActivities(DateTime dtmSeedDate, int intMonthlyIncrement, clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> lsBLLMessages)
    {
      bool blnSuccess = true;
      DateTime dtmActivityDueDate = dtmSeedDate;

      try
      {
        if (vobjRecurringPeriodSelection.blnAlignedWithPayslipDate)
        {
          blnSuccess = createActivitiesLinkedToMonthlyPayslipDate(dtmSeedDate, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
        }
        else if (vobjRecurringPeriodSelection.blnLastDayOfMonth)
        {
          blnSuccess = createActivitiesOnLastDayOfMonth(dtmSeedDate, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
        }
        else if (vobjRecurringPeriodSelection.blnSpecificDayOfMonth)
        {
          blnSuccess = createActivitiesOnSpecifiedDayOfMonth(dtmSeedDate, vobjRecurringPeriodSelection.intDayNumberOfMonth, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
        }
        else if (vobjRecurringPeriodSelection.blnSpecificDayOfWeekInMonth)
        {
          blnSuccess = createActivitiesOnSpecifiedWeekAndDayInMonth(dtmSeedDate, vobjRecurringPeriodSelection.enmWeekOfMonth, vobjRecurringPeriodSelection.enmDayOfWeekInMonth, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
        }
        else
        {
          blnSuccess = false;
        }

      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }

      return blnSuccess;
    }

    /// <summary>
    /// intMonthCounter starts at 0 and grows by the month step while below 12. A step of 1 saves 12
    /// occurrences, 3 saves 4, 6 saves 2 and 12 saves 1. On each pass the due date is set to the
    /// payslip date clsPay returns for the current pay month and company, with the seed's hour and
    /// minute added.
    /// </summary>
    private bool createActivitiesLinkedToMonthlyPayslipDate(DateTime vdtmSeedDate, int vintMonthlyIncrement, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
    {
      bool blnSuccess = true;
      int intSeedMonth = vdtmSeedDate.Month;
      DateTime dtmActivityDueDate = vdtmSeedDate;
      int intMonthCounter = 0;
      int intPayWM = vdrActivity.lngPayWM;
      clsDate objBLLDate = new clsDate();
      clsActivity objBLLActivity = new clsActivity();
      DateTime dtmPayslipDate = vdtmSeedDate;

      clsPay objPay = new clsPay();
      clsPayFrequency objPayFrequency = new clsPayFrequency();

      try
      {

        while (intMonthCounter < 12)
        {
          // The multi-tax-year lookup takes the current due date as its reference, so occurrences
          // beyond the seed's tax year can still get a payslip date. Any messages it raises are
          // appended to lsBLLMessages.
          blnSuccess = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmActivityDueDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);
          // The seed's hour and minute are added to the looked-up date, and the result is used as
          // both the payslip date and the due date.
          dtmPayslipDate = dtmPayslipDate.AddHours(vdtmSeedDate.Hour).AddMinutes(vdtmSeedDate.Minute);
          vdrActivity.dtmPayslipDate = dtmPayslipDate;
          dtmActivityDueDate = dtmPayslipDate;

          if (vdrSectionActivity == null)
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
          }
          else
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrSectionActivity);
          }

          // These advanced values feed the next pass. The due date is the next lookup's reference,
          // and the advanced payslip date is what IncrementPayWM sees before the lookup replaces
          // it.
          dtmActivityDueDate = dtmActivityDueDate.AddMonths(vintMonthlyIncrement);
          dtmPayslipDate = dtmPayslipDate.AddMonths(vintMonthlyIncrement);
          intMonthCounter = intMonthCounter + vintMonthlyIncrement;
          intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, PayFrequency.PayFrequencyMonthly, vintMonthlyIncrement);
          vdrActivity.lngPayWM = intPayWM;


        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Uses the same counter and month step as the payslip-linked builder, but moves the due date
    /// to its month's last day on each pass and looks up the payslip date separately. One lookup
    /// before the loop seeds dtmPayslipDate. Each pass then looks up again, using the previous
    /// pass's advanced payslip date as the reference.
    /// </summary>
    private bool createActivitiesOnLastDayOfMonth(DateTime vdtmSeedDate, int vintMonthlyIncrement, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
    {
      bool blnSuccess = true;
      int intSeedMonth = vdtmSeedDate.Month;
      int intPayWM = vdrActivity.lngPayWM;
      DateTime dtmActivityDueDate = vdtmSeedDate;
      int intMonthCounter = 0;
      clsDate objBLLDate = new clsDate();
      DateTime dtmPayslipDate = vdtmSeedDate;

      clsPay objPay = new clsPay();
      clsPayFrequency objPayFrequency = new clsPayFrequency();

      try
      {
        blnSuccess = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmActivityDueDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);

        while (intMonthCounter < 12)
        {

          // The helper is applied after every AddMonths step. This matters because AddMonths clips
          // the day: 31 January plus one month is 28 February in a non-leap year, and 28 February
          // plus one month is 28 March, which the helper then receives.
          dtmActivityDueDate = objBLLDate.GetDateOfLastDayOfTheMonth(dtmActivityDueDate);
          blnSuccess = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);
          // The date added to here is the lookup result, and the reference passed into that lookup
          // already carried the time added on the previous pass.
          dtmPayslipDate = dtmPayslipDate.AddHours(vdtmSeedDate.Hour).AddMinutes(vdtmSeedDate.Minute);
          vdrActivity.dtmPayslipDate = dtmPayslipDate;

          if (vdrSectionActivity == null)
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
          }
          else
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrSectionActivity);
          }

          dtmActivityDueDate = dtmActivityDueDate.AddMonths(vintMonthlyIncrement);
          dtmPayslipDate = dtmPayslipDate.AddMonths(vintMonthlyIncrement);
          intMonthCounter = intMonthCounter + vintMonthlyIncrement;
          intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, PayFrequency.PayFrequencyMonthly, vintMonthlyIncrement);
          vdrActivity.lngPayWM = intPayWM;
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Works like the last-day builder, but places each due date on vintDayOfMonth by passing that
    /// day number, with the current date, to clsDate on every pass. The payslip date is seeded once
    /// before the loop and then looked up again on each pass.
    /// </summary>
    private bool createActivitiesOnSpecifiedDayOfMonth(DateTime vdtmSeedDate, int vintDayOfMonth, int vintMonthlyIncrement, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
    {
      bool blnSuccess = true;
      int intSeedMonth = vdtmSeedDate.Month;
      DateTime dtmActivityDueDate = vdtmSeedDate;
      int intMonthCounter = 0;
      int intPayWM = vdrActivity.lngPayWM;
      clsDate objBLLDate = new clsDate();
      DateTime dtmPayslipDate = vdtmSeedDate;

      clsPay objPay = new clsPay();
      clsPayFrequency objPayFrequency = new clsPayFrequency();

      try
      {
        blnSuccess = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmActivityDueDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);

        while (intMonthCounter < 12)
        {
          // The chosen day number is passed again on every pass, together with a date that
          // AddMonths may have clipped. For example, 31 January plus one month gives 28 February,
          // which is the date handed in with day 31 on the next pass.
          dtmActivityDueDate = objBLLDate.GetDateOfSpecifiedDayInMonth(dtmActivityDueDate, vintDayOfMonth);
          blnSuccess = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);
          // The payslip date is written to the row twice. The second write, made after adding the
          // seed's hour and minute, is the one that is saved.
          vdrActivity.dtmPayslipDate = dtmPayslipDate;
          dtmPayslipDate = dtmPayslipDate.AddHours(vdtmSeedDate.Hour).AddMinutes(vdtmSeedDate.Minute);
          vdrActivity.dtmPayslipDate = dtmPayslipDate;

          if (vdrSectionActivity == null)
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
          }
          else
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrSectionActivity);
          }

          dtmActivityDueDate = dtmActivityDueDate.AddMonths(vintMonthlyIncrement);
          dtmPayslipDate = dtmPayslipDate.AddMonths(vintMonthlyIncrement);
          intMonthCounter = intMonthCounter + vintMonthlyIncrement;
          intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, PayFrequency.PayFrequencyMonthly, vintMonthlyIncrement);
          vdrActivity.lngPayWM = intPayWM;
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Places each due date on the given week-in-month and weekday of its month, using the same
    /// counter and month step as the other monthly builders. The payslip date is seeded once before
    /// the loop and then looked up again on each pass.
    /// </summary>
    private bool createActivitiesOnSpecifiedWeekAndDayInMonth(DateTime vdtmSeedDate, WeekInMonth venmWeekInMonth, DayOfWeek venmDayOfTheWeek, int vintMonthlyIncrement, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
    {

      bool blnSuccess = true;
      int intSeedMonth = vdtmSeedDate.Month;
      DateTime dtmActivityDueDate = vdtmSeedDate;
      int intMonthCounter = 0;
      int intPayWM = vdrActivity.lngPayWM;

      clsDate objBLLDate = new clsDate();
      DateTime dtmPayslipDate = vdtmSeedDate;

      clsPay objPay = new clsPay();
      clsPayFrequency objPayFrequency = new clsPayFrequency();

      try
      {
        blnSuccess = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmActivityDueDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);

        while (intMonthCounter < 12)
        {
          // The target month comes from the current due date, which was advanced by the month step
          // at the end of the previous pass.
          dtmActivityDueDate = objBLLDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(venmWeekInMonth, venmDayOfTheWeek, dtmActivityDueDate);
          blnSuccess = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);
          vdrActivity.dtmPayslipDate = dtmPayslipDate;
          dtmPayslipDate = dtmPayslipDate.AddHours(vdtmSeedDate.Hour).AddMinutes(vdtmSeedDate.Minute);
          vdrActivity.dtmPayslipDate = dtmPayslipDate;

          if (vdrSectionActivity == null)
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
          }
          else
          {
            SaveOneOffActivity(dtmActivityDueDate, dtmPayslipDate, vdrActivity, vdrSectionActivity);
          }

          // Only the due date is advanced by months here. The next pass's payslip lookup starts
          // from the date just stored, which already carries the seed's hour and minute.
          dtmActivityDueDate = dtmActivityDueDate.AddMonths(vintMonthlyIncrement);
          intMonthCounter = intMonthCounter + vintMonthlyIncrement;
          intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, PayFrequency.PayFrequencyMonthly, vintMonthlyIncrement);
          vdrActivity.lngPayWM = intPayWM;
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Advances a pay week or month number by vintIncrement. For the three weekly kinds, the number
    /// just adds while below 52. At 52 or more it restarts at vintIncrement only when vdtmDate is
    /// on or after one year past clsConstTaxYear.clsDates.dtmTaxYearStart; otherwise it keeps
    /// adding. Example: 2-weekly at 51 gives 53, and at 52 with a date past that point gives 2.
    /// Frequencies with no case return the number unchanged.
    /// </summary>
    private int IncrementPayWM(int vintPayWM, DateTime vdtmDate, PayFrequency venmPayFrequency, int vintIncrement)
    {

      int intPayWM = vintPayWM;

      switch (venmPayFrequency)
      {
        case PayFrequency.PayFrequency2Weekly:
          if (intPayWM < 52)
          {
            intPayWM = intPayWM + vintIncrement;
          }
          else if (vdtmDate >= GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1))
          {
            intPayWM = vintIncrement;
          }
          else
          {
            intPayWM = intPayWM + vintIncrement;
          }
          break;
        case PayFrequency.PayFrequency4Weekly:
          if (intPayWM < 52)
          {
            intPayWM = intPayWM + vintIncrement;
          }
          else if (vdtmDate >= GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1))
          {
            intPayWM = vintIncrement;
          }
          else
          {
            intPayWM = intPayWM + vintIncrement;
          }
          break;
        case PayFrequency.PayFrequencyMonthly:
          // Monthly numbers are incremented and wrap past 12, so 12 + 1 gives 1, 12 + 3 gives 3
          // and 10 + 3 gives 1.
          if (intPayWM + vintIncrement <= 12)
          {
            intPayWM = intPayWM + vintIncrement;
          }
          else
          {
            intPayWM = intPayWM + vintIncrement - 12;
          }
          break;
        case PayFrequency.PayFrequencyWeekly:
          if (intPayWM < 52)
          {
            intPayWM = intPayWM + vintIncrement;
          }
          else if (vdtmDate >= GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1))
          {
            intPayWM = vintIncrement;
          }
          else
          {
            intPayWM = intPayWM + vintIncrement;
          }
          break;
      }

      return intPayWM;

    }

    /// <summary>
    /// Works from row 0 after its dates have been advanced, with the tax year starting on 6 April
    /// of the payslip date's own year. For the weekly strings, if stored number plus step passes 52
    /// and the payslip date is on or after that 6 April, the number restarts at the step; otherwise
    /// it adds. Example: weekly 52 with payslip 12 April gives 1, and with 30 March gives 53. Other
    /// strings restart at the step once the sum passes 12, so 11 with step 3 gives 3.
    /// </summary>
    private int IncrementPayWM(DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable vdtActivity, string vstrPayFrequency, int vintIncrement)
    {
      int intPayWM = 1;
      try
      {

        DateTime dtmTaxYearStart = new DateTime(vdtActivity[0].dtmPayslipDate.Year, 04, 06);

        intPayWM = vdtActivity[0].lngPayWM;
        //If Weekly, 2-Weekly and 4-Weekly
        if (vstrPayFrequency == "Weekly" || vstrPayFrequency == "2-weekly" || vstrPayFrequency == "4-weekly")
        {
          if ((vdtActivity[0].lngPayWM + vintIncrement) > 52 && vdtActivity[0].dtmPayslipDate >= dtmTaxYearStart)
          {
            intPayWM = vintIncrement;
          }
          else
          {
            intPayWM = intPayWM + vintIncrement;
          }
        }
        else
        {
          if ((vdtActivity[0].lngPayWM + vintIncrement) > 12)
          {
            intPayWM = vintIncrement;
          }
          else
          {
            intPayWM = intPayWM + vintIncrement;
          }
        }



      }
      catch (Exception exc)
      {
        throw exc;
      }
      return intPayWM;
    }

    /// <summary>
    /// Builds, without saving, the occurrence that follows the newest stored activity for the
    /// company and type. The newest row is advanced in place by SetPeriodValuesForNextActivity and
    /// then copied as a fresh unsaved row with key 0 into a new table, which is returned. Only
    /// index 0 is read, so an empty lookup throws.
    /// </summary>
    public DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable GetNextActivity(int vintLUActivityType, int vintPKCompany)
    {
      clsActivity objBLLActivity = new clsActivity();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable dtActivity = new DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable();
      clsDate objBLDate = new clsDate();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable dtNewValues = new DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable();

      try
      {
        objBLLActivity.GetLatestActivityByCompanyAndActivityType(ref dtActivity, vintPKCompany, vintLUActivityType);
        // The lookup's in-memory row is changed here but never written back, so the stored latest
        // activity keeps its values.
        SetPeriodValuesForNextActivity(ref dtActivity, vintPKCompany);
        TransferValuesToNewDataTable(dtActivity, ref dtNewValues);
      }
      catch (SqlException)
      {
        throw;
      }
      catch (Exception)
      {
        throw;
      }
      return dtNewValues;
    }

    /// <summary>
    /// Advances row 0's due date, payslip date and pay number by one period, with the rule chosen
    /// by lngenmRecurringType. Type 1 and the fallback use day steps of 7, 14 or 28 keyed on the
    /// frequency description. Types 2, 3 and 4 step the due date by months and recompute the
    /// payslip date from the company's settings. Dates always move before IncrementPayWM runs, so
    /// its tax-year test sees the new payslip date. The result is true whenever nothing is thrown.
    /// </summary>
    private bool SetPeriodValuesForNextActivity(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable vdtActivity, int vintPKCompany)
    {

      bool blnSuccess = true;
      int intIncrement = 1;
      string strPayFrequency = "";
      clsLUPayFrequency objBLLLUPayFrequency = new clsLUPayFrequency();
      clsDate objBLLDate = new clsDate();

      try
      {
        // The increment is in pay units: 1, 2 or 4 for the weekly kinds and 1, 3, 6 or 12 months
        // for the others. The day steps below are written out separately and use it only for the
        // pay number.
        intIncrement = GetPayFrequencyIncrement(vdtActivity);
        blnSuccess = objBLLLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vdtActivity[0].lngFKLUPayFrequency);

        // Type 1 moves the due and payslip dates by the same number of days, keeping the gap
        // between them. Example: 2-weekly with due date 3 May and payslip date 5 May gives 17 May
        // and 19 May, and pay week 10 becomes 12.
        if (vdtActivity[0].lngenmRecurringType == 1)
        {
          if (strPayFrequency == "Weekly")
          {
            vdtActivity[0].dtmDueDate = vdtActivity[0].dtmDueDate.AddDays(7);
            vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(7);
            vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
          }
          else if (strPayFrequency == "2-weekly")
          {
            vdtActivity[0].dtmDueDate = vdtActivity[0].dtmDueDate.AddDays(14);
            vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(14);
            vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
          }
          else if (strPayFrequency == "4-weekly")
          {
            vdtActivity[0].dtmDueDate = vdtActivity[0].dtmDueDate.AddDays(28);
            vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(28);
            vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
          }
          else
          {
            // Type 1 supports only the three weekly descriptions; any other frequency throws here.
            throw new Exception("Pay Frequency Not Present in Activity!");
          }
        }
        else if (vdtActivity[0].lngenmRecurringType == 2)
        {
          // Type 2 moves the due date by the month step and sets it to that month's last day. The
          // payslip date is then worked out separately from the company's monthly payslip setting.
          vdtActivity[0].dtmDueDate = objBLLDate.GetDateOfLastDayOfTheMonth(vdtActivity[0].dtmDueDate.AddMonths(intIncrement));
          blnSuccess = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
          vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
        }
        else if (vdtActivity[0].lngenmRecurringType == 3)
        {
          // This builds a date from the stored day number in the current month, limited to the
          // last day of that month. DateTime throws if the day is 0.
          DateTime dtmTemp = new DateTime(vdtActivity[0].dtmDueDate.Year, vdtActivity[0].dtmDueDate.Month, Math.Min(vdtActivity[0].lngDayInMonth, DateTime.DaysInMonth(vdtActivity[0].dtmDueDate.Year, vdtActivity[0].dtmDueDate.Month)));
          // The stored day number is applied again after adding the month step, so a day that was
          // limited or that AddMonths clipped is asked for again.
          vdtActivity[0].dtmDueDate = objBLLDate.GetDateOfSpecifiedDayInMonth(dtmTemp.AddMonths(intIncrement), vdtActivity[0].lngDayInMonth);
          blnSuccess = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
          vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
        }
        else if (vdtActivity[0].lngenmRecurringType == 4)
        {
          // Type 4 turns the stored integer codes back into the week-in-month and day-of-week
          // enums, then finds that weekday in the month one step ahead.
          clsEnumConversion objEnumConvert = new clsEnumConversion();
          DayOfWeek enmDayOfTheWeek = new DayOfWeek();
          objEnumConvert.GetDayOfTheWeekEnumFromInt(vdtActivity[0].lngenmDayOfWeek, ref enmDayOfTheWeek);
          WeekInMonth enmWeekInMonth = new WeekInMonth();
          objEnumConvert.GetWeekPositionInMonthEnumFromInt(vdtActivity[0].lngenmWeekInMonth, ref enmWeekInMonth);
          vdtActivity[0].dtmDueDate = objBLLDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(enmWeekInMonth, enmDayOfTheWeek, vdtActivity[0].dtmDueDate.AddMonths(intIncrement));
          blnSuccess = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
          vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
        }
        else
        {
          // Any other recurring type ties the due date to the payslip date. For the weekly kinds
          // the payslip date moves by 7, 14 or 28 days; for the rest it is set by the company's
          // monthly rule. In both cases the due date copies the new payslip date.
          if (strPayFrequency == "Weekly")
          {
            vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(7);
            vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;
            vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
          }
          else if (strPayFrequency == "2-weekly")
          {
            vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(14);
            vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;
            vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
          }
          else if (strPayFrequency == "4-weekly")
          {
            vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(28);
            vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;
            vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
          }
          else
          {
            blnSuccess = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
            vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;
            vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
          }
        }



      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return true;
    }

    /// <summary>
    /// Looks up the pay frequency enum for row 0's frequency key and maps it to a step: 2 for
    /// 2-weekly, 4 for 4-weekly, 3 quarterly, 6 half-yearly, 12 annually and 1 for weekly or
    /// monthly. If the lookup returns false, an exception is thrown instead of using the default.
    /// An enum value with no case keeps the default of 1.
    /// </summary>
    private int GetPayFrequencyIncrement(DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable vdtActivity)
    {
      bool blnSuccess = true;
      GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();
      clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
      int intIncrement = 1;

      try
      {
        blnSuccess = objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vdtActivity[0].lngFKLUPayFrequency);
        if (blnSuccess)
        {
          switch (enmPayFrequency)
          {
            case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
              intIncrement = 2;
              break;

            case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
              intIncrement = 4;
              break;
            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
              intIncrement = 12;
              break;
            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
              intIncrement = 6;
              break;
            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
              intIncrement = 1;
              break;
            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
              intIncrement = 3;
              break;
            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
              intIncrement = 1;
              break;
          }
        }
        else
        {
          throw new Exception("Error returning pay frequency enumeration to derive increment value.");
        }
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return intIncrement;
    }

    /// <summary>
    /// The new payslip date is derived from row 0's current payslip date advanced by vintIncrement
    /// months, not from the due date. It is placed by the company's monthly payslip setting: 1 uses
    /// the company's day of month, 2 its week-in-month and weekday, and 0 the month's last day.
    /// Example: setting 1, company day 25, payslip 25 March and increment 3 asks clsDate for day 25
    /// of June. Any other setting leaves the payslip date where it was.
    /// </summary>
    private bool SetPayslipDateBasedOnDueDate(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable vdtActivity, int vintIncrement, int vintPKCompany)
    {
      bool blnSuccess = true;
      clsCompany objBLLCompany = new clsCompany();
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
      clsDate objBLLDate = new clsDate();
      clsEnumConversion objBLLEnumConversion = new clsEnumConversion();

      try
      {
        // Only the company's row 0 is read, so the company key must match a stored company or the
        // index reads below throw.
        blnSuccess = objBLLCompany.GetCompanyRow(vintPKCompany, ref dtCompany);

        if (blnSuccess)
        {
          DayOfWeek enmDayOfTheWeek = new DayOfWeek();
          WeekInMonth enmWeekInMonth = new WeekInMonth();
          blnSuccess = objBLLEnumConversion.GetDayOfTheWeekEnumFromInt(dtCompany[0].lngenmDayOfWeek, ref enmDayOfTheWeek);
          blnSuccess = objBLLEnumConversion.GetWeekPositionInMonthEnumFromInt(dtCompany[0].lngenmWeekInMonth, ref enmWeekInMonth);

          switch (dtCompany[0].lngenmMonthlyPayslipDateSetting)
          {
            case 1: //Specified Day
              vdtActivity[0].dtmPayslipDate = objBLLDate.GetDateOfSpecifiedDayInMonth(vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement), dtCompany[0].lngDayOfMonth);
              break;
            case 2: //Specified Week/Day in the Month
              vdtActivity[0].dtmPayslipDate = objBLLDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(enmWeekInMonth, enmDayOfTheWeek, vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement));
              break;
            case 0: //End of the Month
              vdtActivity[0].dtmPayslipDate = objBLLDate.GetDateOfLastDayOfTheMonth(vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement));
              break;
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
    /// Creates one new row in rdtActivityNewValues from row 0 of the advanced table. Schedule and
    /// assignment columns are copied, and the actual duration, start and end are reset. Progress
    /// and state are set to 1, created and modified take DateTime.Now, the key is 0, and the tax
    /// year is taken from the copied payslip date. A key of 0 makes SaveRow and SaveActivity treat
    /// the row as new if it is saved later.
    /// </summary>
    private void TransferValuesToNewDataTable(DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable vdtActivity, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivityNewValues)
    {
      clsDate BLLDate = new clsDate();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityRow drNew = rdtActivityNewValues.NewRow() as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
      drNew.blnRecurringActivity = vdtActivity[0].blnRecurringActivity;
      drNew.dblActualDuration = 0.0;
      drNew.dblEstimatedDuration = vdtActivity[0].dblEstimatedDuration;
      drNew.dtmTimeActualDuration = vdtActivity[0].dtmTimeActualDuration;
      drNew.dtmTimeEstimatedDuration = vdtActivity[0].dtmTimeEstimatedDuration;
      // The string "01/01/1800" parses to the same date whether the current culture puts the day
      // or the month first.
      drNew.dtmActualEnd = Convert.ToDateTime("01/01/1800");
      drNew.dtmActualStart = Convert.ToDateTime("01/01/1800");
      drNew.dtmCreatedOn = DateTime.Now;
      drNew.dtmDueDate = vdtActivity[0].dtmDueDate;
      drNew.dtmModifiedOn = DateTime.Now;
      drNew.lngenmAction = vdtActivity[0].lngenmAction;
      drNew.lngenmProgress = 1;
      drNew.lngenmRecurringType = vdtActivity[0].lngenmRecurringType;
      drNew.lngenmState = 1;
      drNew.lngFKAssignedTo = vdtActivity[0].lngFKAssignedTo;
      drNew.lngFKCreatedBy = vdtActivity[0].lngFKCreatedBy;
      drNew.lngFKLUActivityGroup = vdtActivity[0].lngFKLUActivityGroup;
      drNew.lngFKLUActivityType = vdtActivity[0].lngFKLUActivityType;
      drNew.lngFKLUPayFrequency = vdtActivity[0].lngFKLUPayFrequency;
      drNew.lngFKOwner = vdtActivity[0].lngFKOwner;
      drNew.lngPKActivity = 0;
      drNew.strDescription = vdtActivity[0].strDescription;
      drNew.strSubject = vdtActivity[0].strSubject;
      drNew.lngenmRecurringType = vdtActivity[0].lngenmRecurringType;
      drNew.lngenmDayOfWeek = vdtActivity[0].lngenmDayOfWeek;
      drNew.lngenmWeekInMonth = vdtActivity[0].lngenmWeekInMonth;
      drNew.lngDayInMonth = vdtActivity[0].lngDayInMonth;
      drNew.lngPayWM = vdtActivity[0].lngPayWM;
      drNew.dtmPayslipDate = vdtActivity[0].dtmPayslipDate;
      drNew.strTaxYear = BLLDate.GetTaxYearFromDate(vdtActivity[0].dtmPayslipDate);
      // The row is added to the table so callers can reach it by index; NewRow alone leaves it
      // detached.
      rdtActivityNewValues.Rows.Add(drNew);
    }

    /// <summary>
    /// Routes a save three ways. A recurring activity with no period selection saves one
    /// occurrence, with its payslip date taken from the row's pay number and frequency. A recurring
    /// activity with a selection builds the whole sequence. A non-recurring activity saves one
    /// occurrence using the frequency and company held in the selection. In the single-occurrence
    /// paths, the seed is the due date and the looked-up date is passed as the payslip date.
    /// </summary>
    public bool SaveActivityRecord(clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, DateTime vdtmDueDateSeed, DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, Boolean vblnRecurringActivity, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity = null, DORVAVO.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
    {
      ///////////////////////////////////////////////
      //<summary>
      //Decides which way the activity will increment and builds a list of subsquent acivities
      //based on the user selection.
      //</summary>

      bool blnSuccess = true;

      DateTime dtmDueDate = new DateTime();

      clsPay objBLLPay = new clsPay();

      List<clsBLLMessage> lsBLLMessages = new List<clsBLLMessage>();

      DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
      // The company row starts detached and empty; GetFirstCompanyInSectionByCompanyName fills it
      // before lngPKCompany is read.
      DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow drCompany = dtCompany.NewRow() as DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow;

      clsLUPayFrequency objBLLLUPayFrequency = new clsLUPayFrequency();
      string strPayFrequency = "";

      clsSection objBLLSection = new clsSection();

      
      try
      {
        if (vblnRecurringActivity)
        {
          if (vobjRecurringPeriodSelection == null)
          {
            blnSuccess = objBLLLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vdrActivity.lngFKLUPayFrequency);

            // For a section, the pay calendar of the company that
            // GetFirstCompanyInSectionByCompanyName returns is used for the whole section. Failing
            // to find that company, or its payslip date, throws rather than returning false.
            if (vdrSectionActivity != null)
            {
              if (objBLLSection.GetFirstCompanyInSectionByCompanyName(vdrSectionActivity.lngFKSection, ref drCompany))
              {
                blnSuccess = objBLLPay.GetPayslipDateFromPayPeriod(strPayFrequency, vdrActivity.lngPayWM, drCompany.lngPKCompany, ref dtmDueDate);

                if (!blnSuccess)
                {
                  throw new Exception("Error retrieving payslip date from first company in section.");
                }
              }
              else
              {
                blnSuccess = false;
                throw new Exception("Error retrieving first company in section.");
              }
            }
            else
            {
              // Without a section, vdrCompanyActivity supplies the company, so at least one of the
              // two optional link rows must be given.
              blnSuccess = objBLLPay.GetPayslipDateFromPayPeriod(strPayFrequency, vdrActivity.lngPayWM, vdrCompanyActivity.lngFKCompany, ref dtmDueDate);
            }

            

            if (vdrSectionActivity != null)
            {
              blnSuccess = SaveOneOffActivity(vdtmDueDateSeed, dtmDueDate, vdrActivity, vdrSectionActivity);
            }
            else
            {
              blnSuccess = SaveOneOffActivity(vdtmDueDateSeed, dtmDueDate, vdrActivity, vdrCompanyActivity);
            }
          }
          else
          {
            // Only the sequence path's result is passed back. Messages gathered in lsBLLMessages
            // are not passed back to the caller.
            blnSuccess = SaveActivityAndSubsequentActivities(vdtmDueDateSeed, vobjRecurringPeriodSelection.lngFKLUPayFrequency, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity,vdrSectionActivity, ref lsBLLMessages);
          }
        }
        else
        {
          // The non-recurring path reads the frequency text and company key from the selection
          // object, not from the activity row or a link row, so the selection is needed here too.
          blnSuccess = objBLLPay.GetPayslipDateFromPayPeriod(vobjRecurringPeriodSelection.strPayFrequency, vdrActivity.lngPayWM, vobjRecurringPeriodSelection.intPKCompany, ref dtmDueDate);

          if (vdrSectionActivity != null)
          {
            blnSuccess = SaveOneOffActivity(vdtmDueDateSeed, dtmDueDate, vdrActivity, vdrSectionActivity);
          }
          else
          {
            blnSuccess = SaveOneOffActivity(vdtmDueDateSeed, dtmDueDate, vdrActivity, vdrCompanyActivity);
          }
        }
      }
      catch (Exception ex)
      {
        blnSuccess = false;
        throw ex;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills the view table with the company's activities of the given type and pay frequency that
    /// the data layer's after-date select returns. The sequence update and delete methods take this
    /// kind of table as input.
    /// </summary>
    public bool GetActivitiesForCompanyInTheSequenceAfterDate(int vintPKCompany, int vintPKLUActivityType, int vintPKLUPayFrequency, DateTime vdtmFrom, ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectActivitiesForCompanyInTheSequenceAfterDate(vintPKCompany, vintPKLUActivityType, vintPKLUPayFrequency, vdtmFrom, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Section twin of the company after-date select, with the section key in place of the company
    /// key.
    /// </summary>
    public bool GetActivitiesForSectionInTheSequenceAfterDate(int vintPKSection, int vintPKLUActivityType, int vintPKLUPayFrequency, DateTime vdtmFrom, ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity)
    {
      bool blnSuccess = true;
      clsDALActivity objDAL = new clsDALActivity();
      try
      {
        blnSuccess = objDAL.SelectActivitiesForSectionInTheSequenceAfterDate(vintPKSection, vintPKLUActivityType, vintPKLUPayFrequency, vdtmFrom, ref rdtActivity);
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Shifts a run of activities by the same number of days and gives each the new subject,
    /// description and estimated durations. The shift is fixed from the first view row as the whole
    /// days between its due date and vdtmDueDate. Each activity is reread, shifted, moved by its
    /// type's working-day rule, saved through the validating UpdateRow and mirrored into
    /// rdtActivities. A failed row adds a Critical message and the loop goes on; the flag reports
    /// the last row.
    /// </summary>
    public bool UpdateActivitiesInSequence(string vstrSubject, string vstrDescription, DateTime vdtmDueDate, double vdblEstimatedDuration, DateTime vdtmTimeEstimatedDuration, ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivities, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      bool blnFirst = false;
      int intIncrement = 0;
      clsActivity objBLLActivity = new clsActivity();
      clsLUActivityType objBLLLUActivityType = new clsLUActivityType();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable dtActivity = new DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityRow drActivity = dtActivity.NewRow() as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
      DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable();
      DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow drLUActivityType = dtLUActivityType.NewRow() as DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow;
      clsConnection objBLLConnection = new clsConnection();
      clsBLLMessage objBLLMessage;
      DateTime dtmDueDate = new DateTime();

      try
      {

        foreach (DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow drActivity1 in rdtActivities.Rows)
        {
          if (objBLLActivity.GetActivityRow(drActivity1.lngPKActivity, ref dtActivity))
          {
            drActivity = dtActivity[0];
            if (objBLLLUActivityType.GetLUActivityTypeRow(drActivity.lngFKLUActivityType, ref dtLUActivityType))
            {
              drLUActivityType = dtLUActivityType[0];
              if (!blnFirst)
              {
                // TimeSpan.Days drops any part day, so a gap of 2 days 20 hours gives a shift of
                // 2. Example: first view row due 10 March and new date 13 March give 3. An
                // activity whose type is not action 3 and is stored as due 10 April then becomes
                // 13 April before the working-day move.
                intIncrement = (vdtmDueDate - drActivity1.dtmDueDate).Days;
                blnFirst = true;
              }

              // The shift is added to the date read from the database, not the view row's date, so
              // a view that is out of date does not change the result. For reschedule action 3 the
              // stored payslip date is shifted instead, as it is the anchor for the offset.
              dtmDueDate = (drLUActivityType.lngenmRescheduleAction == 3 ? drActivity.dtmPayslipDate : drActivity.dtmDueDate).AddDays(intIncrement);
              // The matching view row is always found because its key comes from a row of the same
              // table; with duplicate keys, the first match is the one changed. Both rows are
              // overwritten again with the moved date below.
              drActivity.dtmDueDate = dtmDueDate;
              (from a in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
               where a.lngPKActivity == drActivity1.lngPKActivity
               select a).FirstOrDefault().dtmDueDate = dtmDueDate;

              if (MoveDueDateIfFallsOnNonWorkingDay(ref dtmDueDate, drLUActivityType, drActivity))
              {
                drActivity.dtmDueDate = dtmDueDate;
                drActivity.strSubject = vstrSubject;
                drActivity.strDescription = vstrDescription;
                drActivity.dblEstimatedDuration = vdblEstimatedDuration;
                drActivity.dtmTimeEstimatedDuration = vdtmTimeEstimatedDuration;
                (from r in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
                 where r.lngPKActivity == drActivity1.lngPKActivity
                 select r).FirstOrDefault().strSubject = vstrSubject;
                (from r in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
                 where r.lngPKActivity == drActivity1.lngPKActivity
                 select r).FirstOrDefault().strDescription = vstrDescription;
                (from r in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
                 where r.lngPKActivity == drActivity1.lngPKActivity
                 select r).FirstOrDefault().dblEstimatedDuration = vdblEstimatedDuration;
                (from r in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
                 where r.lngPKActivity == drActivity1.lngPKActivity
                 select r).FirstOrDefault().dtmTimeEstimatedDuration = vdtmTimeEstimatedDuration;
                (from r in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
                 where r.lngPKActivity == drActivity1.lngPKActivity
                 select r).FirstOrDefault().dtmDueDate = dtmDueDate;
                // UpdateRow validates before saving, so any validation messages go into
                // rlsBLLError ahead of the Update Error message built here.
                if (objBLLActivity.UpdateRow(drActivity, ref rlsBLLError))
                {
                  blnSuccess = true;
                }
                else
                {
                  blnSuccess = false;
                  objBLLMessage = new clsBLLMessage();
                  objBLLMessage.MessageTitle = "Update Error";
                  objBLLMessage.MessageDescription = "An error was encountered updating activity of " + drActivity1.dtmDueDate.ToShortDateString() + ".";
                  objBLLMessage.MessageLocation = drActivity1.strSubject;
                  objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
                  rlsBLLError.Add(objBLLMessage);
                }
                // Clearing makes sure that dtActivity[0] on the next pass is the row just read,
                // not one left over from this pass.
                dtActivity.Clear();
              }
              else
              {
                blnSuccess = false;
                objBLLMessage = new clsBLLMessage();
                objBLLMessage.MessageTitle = "Update Error";
                objBLLMessage.MessageDescription = "An error was encountered updating due date from " + drActivity1.dtmDueDate.ToShortDateString() + ".";
                objBLLMessage.MessageLocation = drActivity1.strSubject;
                objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
                rlsBLLError.Add(objBLLMessage);
              }
            }
            else
            {
              blnSuccess = false;
              objBLLMessage = new clsBLLMessage();
              objBLLMessage.MessageTitle = "Update Error";
              objBLLMessage.MessageDescription = "An error was encountered retrieving activity type of " + drActivity1.dtmDueDate.ToShortDateString() + " for update.";
              objBLLMessage.MessageLocation = drActivity1.strSubject;
              objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
              rlsBLLError.Add(objBLLMessage);
            }
          }
          else
          {
            blnSuccess = false;
            objBLLMessage = new clsBLLMessage();
            objBLLMessage.MessageTitle = "Update Error";
            objBLLMessage.MessageDescription = "An error was encountered retrieving activity of " + drActivity1.dtmDueDate.ToShortDateString() + " for update.";
            objBLLMessage.MessageLocation = drActivity1.strSubject;
            objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
            rlsBLLError.Add(objBLLMessage);
          }
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Applies the same day shift and working-day move as the overload above, but changes only the
    /// due dates; subject, description and durations keep their stored values.
    /// </summary>
    public bool UpdateActivitiesInSequence(DateTime vdtmDueDate, ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivities, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      bool blnFirst = false;
      int intIncrement = 0;
      clsActivity objBLLActivity = new clsActivity();
      clsLUActivityType objBLLLUActivityType = new clsLUActivityType();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable dtActivity = new DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityRow drActivity = dtActivity.NewRow() as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
      DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable();
      DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow drLUActivityType = dtLUActivityType.NewRow() as DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow;
      clsConnection objBLLConnection = new clsConnection();
      clsBLLMessage objBLLMessage;
      DateTime dtmDueDate = new DateTime();

      try
      {

        foreach (DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow drActivity1 in rdtActivities.Rows)
        {
          if (objBLLActivity.GetActivityRow(drActivity1.lngPKActivity, ref dtActivity))
          {
            drActivity = dtActivity[0];
            if (objBLLLUActivityType.GetLUActivityTypeRow(drActivity.lngFKLUActivityType, ref dtLUActivityType))
            {
              drLUActivityType = dtLUActivityType[0];
              if (!blnFirst)
              {
                intIncrement = (vdtmDueDate - drActivity1.dtmDueDate).Days;
                blnFirst = true;
              }

              // For reschedule action 3 the stored payslip date is shifted instead, as it is the
              // anchor for the offset.
              dtmDueDate = (drLUActivityType.lngenmRescheduleAction == 3 ? drActivity.dtmPayslipDate : drActivity.dtmDueDate).AddDays(intIncrement);
              // The shift is added to the date read from the database, not to the view row's date,
              // so a stale view does not change the result.
              drActivity.dtmDueDate = dtmDueDate;
              (from a in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
               where a.lngPKActivity == drActivity1.lngPKActivity
               select a).FirstOrDefault().dtmDueDate = dtmDueDate;

              if (MoveDueDateIfFallsOnNonWorkingDay(ref dtmDueDate, drLUActivityType, drActivity))
              {
                drActivity.dtmDueDate = dtmDueDate;
                (from r in rdtActivities.Rows.Cast<DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow>()
                 where r.lngPKActivity == drActivity1.lngPKActivity
                 select r).FirstOrDefault().dtmDueDate = dtmDueDate;
                if (objBLLActivity.UpdateRow(drActivity, ref rlsBLLError))
                {
                  blnSuccess = true;
                }
                else
                {
                  blnSuccess = false;
                  objBLLMessage = new clsBLLMessage();
                  objBLLMessage.MessageTitle = "Update Error";
                  objBLLMessage.MessageDescription = "An error was encountered updating activity of " + drActivity1.dtmDueDate.ToShortDateString() + ".";
                  objBLLMessage.MessageLocation = drActivity1.strSubject;
                  objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
                  rlsBLLError.Add(objBLLMessage);
                }
                // Cleared for the same reason as in the overload above, so the next pass reads its
                // own row at index 0.
                dtActivity.Clear();
              }
              else
              {
                blnSuccess = false;
                objBLLMessage = new clsBLLMessage();
                objBLLMessage.MessageTitle = "Update Error";
                objBLLMessage.MessageDescription = "An error was encountered updating due date from " + drActivity1.dtmDueDate.ToShortDateString() + ".";
                objBLLMessage.MessageLocation = drActivity1.strSubject;
                objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
                rlsBLLError.Add(objBLLMessage);
              }
            }
            else
            {
              blnSuccess = false;
              objBLLMessage = new clsBLLMessage();
              objBLLMessage.MessageTitle = "Update Error";
              objBLLMessage.MessageDescription = "An error was encountered retrieving activity type of " + drActivity1.dtmDueDate.ToShortDateString() + " for update.";
              objBLLMessage.MessageLocation = drActivity1.strSubject;
              objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
              rlsBLLError.Add(objBLLMessage);
            }
          }
          else
          {
            blnSuccess = false;
            objBLLMessage = new clsBLLMessage();
            objBLLMessage.MessageTitle = "Update Error";
            objBLLMessage.MessageDescription = "An error was encountered retrieving activity of " + drActivity1.dtmDueDate.ToShortDateString() + " for update.";
            objBLLMessage.MessageLocation = drActivity1.strSubject;
            objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
            rlsBLLError.Add(objBLLMessage);
          }
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Reassigns every listed activity to vintFKAssignedTo. Each activity is reread from the
    /// database, so its other stored columns are saved back unchanged. Each update goes through
    /// validation, and a failure adds a Critical message while the loop continues. The flag reports
    /// the last row, and an empty table returns true.
    /// </summary>
    public bool UpdateActivitiesInSequence(int vintFKAssignedTo, DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable vdtActivities, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnSuccess = true;
      clsActivity objBLLActivity = new clsActivity();
      clsLUActivityType objBLLLUActivityType = new clsLUActivityType();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable dtActivity = new DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable();
      DORVAVO.Datasets.Standard.dstActivity.tblActivityRow drActivity = dtActivity.NewRow() as DORVAVO.Datasets.Standard.dstActivity.tblActivityRow;
      DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable();
      DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow drLUActivityType = dtLUActivityType.NewRow() as DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow;
      clsConnection objBLLConnection = new clsConnection();

      try
      {
        foreach (DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesRow drActivities in vdtActivities.Rows)
        {
          if (objBLLActivity.GetActivityRow(drActivities.lngPKActivity, ref dtActivity))
          {
            drActivity = dtActivity[0];
            drActivity.lngFKAssignedTo = vintFKAssignedTo;
            if (objBLLActivity.UpdateRow(drActivity, ref rlsBLLError))
            {
              blnSuccess = true;
            }
            else
            {
              blnSuccess = false;
              clsBLLMessage objBLLMessage = new clsBLLMessage();
              objBLLMessage.MessageTitle = "Update Error";
              objBLLMessage.MessageDescription = "An error was encountered updating activity of " + drActivities.dtmDueDate.ToShortDateString() + ".";
              objBLLMessage.MessageLocation = drActivities.strSubject;
              objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
              rlsBLLError.Add(objBLLMessage);
            }
            // Cleared so that the next pass's GetActivityRow result is the one at index 0.
            dtActivity.Clear();
          }
          else
          {
            blnSuccess = false;
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            objBLLMessage.MessageTitle = "Update Error";
            objBLLMessage.MessageDescription = "An error was encountered retrieving activity of " + drActivities.dtmDueDate.ToShortDateString() + " for update.";
            objBLLMessage.MessageLocation = drActivities.strSubject;
            objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Critical;
            rlsBLLError.Add(objBLLMessage);
          }
        }
      }
      catch (SqlException)
      {
        blnSuccess = false;
        throw;
      }
      catch (Exception)
      {
        blnSuccess = false;
        throw;
      }
      return blnSuccess;
    }

  } // Class clsActivity

} // Namespace BRASAVEL
