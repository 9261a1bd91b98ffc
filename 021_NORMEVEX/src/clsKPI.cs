/*
 * Computes dashboard counts from typed data tables covering activities, user activities, company
 * status rows, post-staging summaries and invoices. Each method returns a Boolean and hands its
 * counts back through ref parameters. Some methods count rows in a table the caller passes in.
 * Others fill a private cached table through the BRASAVEL classes on their first call and reuse it
 * on later calls to the same instance, so every later call sees the data from that first load.
 * Errors reach the caller as exceptions; a false result comes only from a loader's own return
 * value.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using BRASAVEL;
using DORVAVO;
using clsDefaultColumnValues = DORVAVO.clsDefaultColumnValues;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using GalneRen.WorkManagement.Enums;
using GalneRen.Pensions.Enums;
using GalneRen.Generic.Constants;

namespace NORMEVEX
{
    public class clsKPI
    {
         /// <summary>
         /// Cache of activity rows, null until GetActivityRows first fills it.
         /// GetActivitiesCountForKPIs and GetWarningsCountForKPIs share it, so both count the same
         /// snapshot for the life of the instance.
         /// </summary>
         private dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable dtActivityBase { get; set; }
         /// <summary>
         /// Cache of user activity rows, loaded with the filter object from the first
         /// GetUserActivitiesCountForKPIs call. Later calls on the same instance count this table
         /// whatever filters they pass.
         /// </summary>
         private dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable dtUserActivityBase { get; set; }
         /// <summary>
         /// Cache read by GetWarningsCountGlobalAutoEnrolmentKPIs. Callers can also fill it ahead
         /// of time through the public GetGlobalAutoEnrolmentRows, and calling that again replaces
         /// the cached table.
         /// </summary>
         private dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable dtCompanyAutoEnrolmentStatusBase { get; set; }
         /// <summary>
         /// Filled by GetGlobalAutoEnrolmentRowsPostStaging and public so the caller can read it.
         /// No method in this class reads it; the post-staging count method takes its table as a
         /// parameter.
         /// </summary>
         public dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dtAEPostStagingBase { get; set; }

        /// <summary>
        /// Fills a new typed table through BRASAVEL.clsActivity and stores a copy in
        /// dtActivityBase. The cache is assigned even when the loader returns false, so it is no
        /// longer null and the count methods will not try to load it again.
        /// </summary>
        private Boolean GetActivityRows()
        {
            Boolean blnRes = true;
            try
            {
                dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable dt = new dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable();
                BRASAVEL.clsActivity objActivity = new BRASAVEL.clsActivity();
                // The table goes by ref, so whatever dt refers to after the call is what gets
                // cached, and the loader's Boolean becomes this method's result.
                blnRes = objActivity.GetActivityRowsForKPIs(ref dt);
                // Copy duplicates the schema and rows into a new table, and the cast relies on
                // that copy being the same typed table class.
                dtActivityBase = (dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable)dt.Copy();
            }
            catch (SqlException sqlEx)
            {
                // The exception is rethrown, so the caller sees the failure itself and not a false
                // return.
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }

            return blnRes;
        }

        /// <summary>
        /// Works like GetActivityRows, except that the filter object is passed to the loader, so
        /// the filters decide which user activity rows end up cached.
        /// </summary>
        private Boolean GetUserActivityRows(clsDALActivityFilters objActivityFilters)
        {
            Boolean blnRes = true;
            try
            {
                dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable dt = new dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable();
                BRASAVEL.clsActivity objActivity = new BRASAVEL.clsActivity();
                blnRes = objActivity.GetUserActivityRowsForKPIs(ref dt, objActivityFilters);
                // The cached table is a copy, so later changes to dt do not reach
                // dtUserActivityBase.
                dtUserActivityBase = (dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable)dt.Copy();
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the company auto enrolment rows for the KPIs.
        /// </summary>
        public Boolean GetGlobalAutoEnrolmentRows()
        {
            Boolean blnRes = true;
            try
            {
                dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable dt = new dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable();
                BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();
                blnRes = objPensionFund.GetCompanyAutoEnrolmentRowsForKPIs(ref dt);
                // Unlike the activity loaders, this stores dt itself without Copy, so the cache
                // and the table the loader filled are the same object.
                dtCompanyAutoEnrolmentStatusBase = dt;
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the auto enrolment post staging rows for the KPIs.
        /// </summary>
        public Boolean GetGlobalAutoEnrolmentRowsPostStaging()
        {
            Boolean blnRes = true;
            try
            {
                dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dt = new dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable();
                BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();
                blnRes = objPensionFund.GetAEPostStagingRowsForKPIs(ref dt);
                // Stored without Copy as well, so a caller reading dtAEPostStagingBase gets the
                // very table the loader filled.
                dtAEPostStagingBase = dt;
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the activity KPI's.
        /// </summary>
        public Boolean GetActivityKPIs(ref Int32 rintActiveCount, ref Int32 rintCompleteCount, ref Int32 rintWarning, Int32 vintPKSection, Int32 vintPKCompany, GalneRen.WorkManagement.Enums.ActivityState venmActivityState, GalneRen.WorkManagement.Enums.ActivityProgress venmActivityProgress, DateTime vdtmFromDate, DateTime vdtmToDate, List<string> lsAssignedTo, dstxActivities.vwActivitiesDataTable dtActivity)
        {
            // Counts rows in the caller's dtActivity and does not use any cached table. The state
            // argument only chooses how due dates filter the rows and which counts are reported.
            Boolean blnRes = true;
            try
            {
                // Builds three deferred LINQ queries: Active-state rows, Complete-state rows, and
                // rows whose warning text is non-blank after trimming. Each optional filter below
                // is appended to all three, and nothing runs until the Count calls at the end.
                EnumerableRowCollection<dstxActivities.vwActivitiesRow> dsrList;
                //Active
                dsrList = dtActivity.Where(a => a.lngenmState == (Int32)GalneRen.WorkManagement.Enums.ActivityState.Active);
                //completed
                EnumerableRowCollection<dstxActivities.vwActivitiesRow> dsrCompletedList = dtActivity.Where(a => a.lngenmState == (Int32)GalneRen.WorkManagement.Enums.ActivityState.Complete);
                //Warning
                EnumerableRowCollection<dstxActivities.vwActivitiesRow> dsrWarnings = dtActivity.Where(a => a.strWarning.Trim().Length > 0);

                // A company key of zero or less means no company filter. For example, passing 0
                // keeps every company's rows.
                if (vintPKCompany > 0)
                {
                    dsrList = dsrList.Where(a => a.lngPKCompany == vintPKCompany);
                    dsrCompletedList = dsrCompletedList.Where(a => a.lngPKCompany == vintPKCompany);
                    dsrWarnings = dsrWarnings.Where(a => a.lngPKCompany == vintPKCompany);
                }

                // Same rule for the section key: only a positive value narrows the three queries.
                if (vintPKSection > 0)
                {
                    dsrList = dsrList.Where(a => a.lngPKSection == vintPKSection);
                    dsrCompletedList = dsrCompletedList.Where(a => a.lngPKSection == vintPKSection);
                    dsrWarnings = dsrWarnings.Where(a => a.lngPKSection == vintPKSection);

                }

                // Filtered by Progress
                if (venmActivityProgress > 0)
                {
                    // Progress filtering applies only when the enum value is above zero, so 0
                    // leaves every progress value in.
                    dsrList = dsrList.Where(a => a.lngenmProgress == (Int32)venmActivityProgress);
                    dsrCompletedList = dsrCompletedList.Where(a => a.lngenmProgress == (Int32)venmActivityProgress);
                    dsrWarnings = dsrWarnings.Where(a => a.lngenmProgress == (Int32)venmActivityProgress);
                }

                // For Complete, only the completed query gets a date filter. The active and
                // warning queries stay unfiltered, but their counts are forced to 0 below.
                if (venmActivityState == GalneRen.WorkManagement.Enums.ActivityState.Complete)
                {
                    // Filtered by date range
                    if (vdtmFromDate == vdtmToDate)
                    {
                        //If the from and to dates are the same then get records where date is <= to date
                        dsrCompletedList = dsrCompletedList.Where(a => a.dtmDueDate.Date <= vdtmToDate);
                    }
                    else
                    {
                        //Else get all records between dates inclusively
                        dsrCompletedList = dsrCompletedList.Where(a => a.dtmDueDate.Date >= vdtmFromDate && a.dtmDueDate.Date <= vdtmToDate);
                    }
                }
                else
                {
                    // Filtered by date range
                    if (vdtmFromDate == vdtmToDate)
                    {
                        //If the from and to dates are the same then get records where date is <= to date
                        dsrList = dsrList.Where(a => a.dtmDueDate.Date <= vdtmToDate);
                        // When from and to are equal, the filter has no lower bound. For example,
                        // from = to = 31 March counts every item due on or before 31 March,
                        // including earlier months.
                        dsrCompletedList = dsrCompletedList.Where(a => a.dtmDueDate.Date <= vdtmToDate);
                        dsrWarnings = dsrWarnings.Where(a => a.dtmDueDate.Date <= vdtmToDate);
                    }
                    else
                    {
                        //Else get all records between dates inclusively
                        dsrList = dsrList.Where(a => a.dtmDueDate.Date >= vdtmFromDate && a.dtmDueDate.Date <= vdtmToDate);
                        // Only the due date's time is stripped. If vdtmFromDate carries a time of
                        // day, say 10:00, items due that day compare as midnight and fail the >=
                        // test, while a time on vdtmToDate still lets its own day in.
                        dsrCompletedList = dsrCompletedList.Where(a => a.dtmDueDate.Date >= vdtmFromDate && a.dtmDueDate.Date <= vdtmToDate);
                        dsrWarnings = dsrWarnings.Where(a => a.dtmDueDate.Date >= vdtmFromDate && a.dtmDueDate.Date <= vdtmToDate);
                    }
                }
                //Filter by assigned user(s)
                if (lsAssignedTo.Count == 1)
                {
                    // lsAssignedTo must not be null, because its Count is read. User filtering
                    // happens only when exactly one name is given; with none or with several, for
                    // example two selected users, no user filter is applied and every assignee is
                    // counted.
                    foreach (String strAssignedTo in lsAssignedTo)
                    {
                        dsrList = dsrList.Where(a => a.strAssignedTo == strAssignedTo); 
                        dsrCompletedList = dsrCompletedList.Where(a => a.strAssignedTo == strAssignedTo);
                        dsrWarnings = dsrWarnings.Where(a => a.strAssignedTo == strAssignedTo);
                    }      
                }

                //get the counts
                if (venmActivityState == GalneRen.WorkManagement.Enums.ActivityState.Complete)
                {
                    // A Complete request reports only the completed count; active and warning
                    // counts are set to 0 rather than computed.
                    rintActiveCount = 0;
                    rintCompleteCount = dsrCompletedList.Count();
                    rintWarning = 0;
                }
                else
                {
                    // Each Count runs its whole query chain over dtActivity, so every filter added
                    // above is applied here.
                    rintActiveCount = dsrList.Count();
                    rintCompleteCount = dsrCompletedList.Count();
                    rintWarning = dsrWarnings.Count();
                }
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the activities count for KPIs.
        /// </summary>
        public Boolean GetActivitiesCountForKPIs(ref Int32 vintCount, GalneRen.WorkManagement.Enums.ActivityState venmActivityState, GalneRen.WorkManagement.Enums.ActivityProgress venmActivityProgress, dstCompany.tblCompanyRow vdrCompany, DateTime vdtmToDate)
        {
            // Counts rows in the cached activity table, loading it first if needed. vdrCompany
            // must not be null, because its company key is read in every branch.
            Boolean blnRes = true;
            try
            {
                // The cache is loaded only once per instance, so a second call does not pick up
                // rows added since the first load.
                if (dtActivityBase == null)
                {
                    blnRes = GetActivityRows();
                }

                // Complete counts rows due on or after vdtmToDate; any other state counts rows due
                // on or before it. The full timestamp is compared, so with a to-date of 31 March
                // 00:00 a row due 31 March 09:00 counts for Complete but not for other states.
                if (venmActivityState == GalneRen.WorkManagement.Enums.ActivityState.Complete)
                {
                    // The four branches cover progress and company both set, company only,
                    // progress only, and neither. A negative key falls to the last branch:
                    // progress 2 with company -1 matches no earlier test, so neither progress nor
                    // company filters the count.
                    if (venmActivityProgress > 0 && vdrCompany.lngPKCompany > 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate >= vdtmToDate).Count();
                    }
                    else if (venmActivityProgress == 0 && vdrCompany.lngPKCompany > 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate >= vdtmToDate).Count();
                    }
                    else if (venmActivityProgress > 0 && vdrCompany.lngPKCompany == 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.dtmDueDate >= vdtmToDate).Count();
                    }
                    else
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.dtmDueDate >= vdtmToDate).Count();
                    }

                }
                else
                {
                    // Same four-way split as the Complete branch, with the due-date test reversed
                    // to on or before vdtmToDate.
                    if (venmActivityProgress > 0 && vdrCompany.lngPKCompany > 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate <= vdtmToDate).Count();
                    }
                    else if (venmActivityProgress == 0 && vdrCompany.lngPKCompany > 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate <= vdtmToDate).Count();
                    }
                    else if (venmActivityProgress > 0 && vdrCompany.lngPKCompany == 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.dtmDueDate <= vdtmToDate).Count();
                    }
                    else
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.dtmDueDate <= vdtmToDate).Count();
                    }
                }
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the user activities count for KPIs.
        /// </summary>
        public Boolean GetUserActivitiesCountForKPIs(ref Int32 vintCount, Int32 vintPKUser, clsDALActivityFilters vobjActivityFilters)
        {
            // vobjActivityFilters must not be null: it is used for loading and for the state test.
            Boolean blnRes = true;
            try
            {
                // Loads with the filters of this call only if nothing is cached yet. A later call
                // with different filters still counts the first call's rows.
                if (dtUserActivityBase == null)
                {
                    blnRes = GetUserActivityRows(vobjActivityFilters);
                }

                // A positive state counts only rows in that state; otherwise every cached row is
                // counted, already shaped by the filters used when loading.
                if (vobjActivityFilters.enmActivityState > 0)
                {
                    vintCount = dtUserActivityBase.Where(a => a.lngenmState == (Int32)vobjActivityFilters.enmActivityState).Count();
                }
                else
                {
                    vintCount = dtUserActivityBase.Count;
                }
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the warnings count for KPIs.
        /// </summary>
        public Boolean GetWarningsCountForKPIs(ref Int32 vintCount, GalneRen.WorkManagement.Enums.ActivityState venmActivityState, GalneRen.WorkManagement.Enums.ActivityProgress venmActivityProgress, dstCompany.tblCompanyRow vdrCompany, DateTime vdtmToDate)
        {
            // Mirrors GetActivitiesCountForKPIs with the same lazy load, branches and due-date
            // rules, and adds a test that the warning text is not an empty string.
            Boolean blnRes = true;
            try
            {
                if (dtActivityBase == null)
                {
                    blnRes = GetActivityRows();
                }

                if (venmActivityState == GalneRen.WorkManagement.Enums.ActivityState.Complete)
                {
                    if (venmActivityProgress > 0 && vdrCompany.lngPKCompany > 0)
                    {
                        // The warning test here is a plain comparison with "", so a warning
                        // holding only spaces counts here but not in GetActivityKPIs, which trims
                        // first.
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate >= vdtmToDate && a.strWarning != "").Count();
                    }
                    else if (venmActivityProgress == 0 && vdrCompany.lngPKCompany > 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate >= vdtmToDate && a.strWarning != "").Count();
                    }
                    else if (venmActivityProgress > 0 && vdrCompany.lngPKCompany == 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.dtmDueDate >= vdtmToDate && a.strWarning != "").Count();
                    }
                    else
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.dtmDueDate >= vdtmToDate && a.strWarning != "").Count();
                    }
                }
                else
                {
                    // Non-Complete states again count rows due on or before vdtmToDate, with the
                    // same four branches for progress and company.
                    if (venmActivityProgress > 0 && vdrCompany.lngPKCompany > 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate <= vdtmToDate && a.strWarning != "").Count();
                    }
                    else if (venmActivityProgress == 0 && vdrCompany.lngPKCompany > 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngPKCompany == vdrCompany.lngPKCompany && a.dtmDueDate <= vdtmToDate && a.strWarning != "").Count();
                    }
                    else if (venmActivityProgress > 0 && vdrCompany.lngPKCompany == 0)
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.lngenmProgress == (Int32)venmActivityProgress && a.dtmDueDate <= vdtmToDate && a.strWarning != "").Count();
                    }
                    else
                    {
                        vintCount = dtActivityBase.Where(a => a.lngenmState == (Int32)venmActivityState && a.dtmDueDate <= vdtmToDate && a.strWarning != "").Count();
                    }
                }
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the global auto enrolment KPIs pre staging.
        /// </summary>
        public Boolean GetGlobalAutoEnrolmentKPIsPreStaging(Int32 vintFKSection, dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable vdtCompanyAutoEnrolmentStatus, ref Int32 vintAllCompanies, ref Int32 vintStagedCount, ref Int32 vintNotStagedCount, ref Int32 vintWarnings)
        {
            // Counts rows in the caller's table, not the cache. Staged means the duty start lies
            // after the default date constant and before now; not staged is the complement. For
            // one section the two counts therefore add up to the section total.
            Boolean blnRes = true;
            try
            {
                if (vintFKSection == 0)
                {
                    // A section of 0 means every row, so the total is the table's row count.
                    vintAllCompanies = vdtCompanyAutoEnrolmentStatus.Rows.Count;
                    // DateTime.Now is read again for each row in each query. Example: three rows
                    // with duty start at the default value, next month, and last year with a
                    // checklist value of 80 give all 3, not staged 2, staged 1, warnings 1.
                    vintNotStagedCount = vdtCompanyAutoEnrolmentStatus.Where(p => p.dtmDutyStart >= DateTime.Now || p.dtmDutyStart <= clsDefaultColumnValues.dtm_DEFAULT_VALUE).Count();
                    vintStagedCount = vdtCompanyAutoEnrolmentStatus.Where(p => p.dtmDutyStart < DateTime.Now && p.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE).Count();
                    // Warnings are staged rows whose checklist value is anything other than
                    // exactly 100.
                    vintWarnings = vdtCompanyAutoEnrolmentStatus.Where(p => p.dtmDutyStart < DateTime.Now && p.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE && p.intChecklistTasksCompleted != 100).Count();
                }
                else
                {
                    // A non-zero section applies the same four conditions to only the rows whose
                    // section key matches.
                    vintAllCompanies = vdtCompanyAutoEnrolmentStatus.Where(s => s.lngFKSection == vintFKSection).Count();
                    vintNotStagedCount = vdtCompanyAutoEnrolmentStatus.Where(p => (p.dtmDutyStart >= DateTime.Now || p.dtmDutyStart <= clsDefaultColumnValues.dtm_DEFAULT_VALUE) && p.lngFKSection == vintFKSection).Count();
                    vintStagedCount = vdtCompanyAutoEnrolmentStatus.Where(p => p.dtmDutyStart < DateTime.Now && p.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE && p.lngFKSection == vintFKSection).Count();
                    vintWarnings = vdtCompanyAutoEnrolmentStatus.Where(p => p.dtmDutyStart < DateTime.Now && p.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE && p.intChecklistTasksCompleted != 100 && p.lngFKSection == vintFKSection).Count();
                }
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Gets the global auto enrolment KPIs post staging.
        /// </summary>
        public Boolean GetGlobalAutoEnrolmentKPIsPostStaging(Int32 vintFKSection,dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable vdtCompanyAEPostStaging, ref Int32 vintAllCompanies, ref Int32 vintSubmissions, ref Int32 vintLetters, ref Int32 vintSyncs, ref Int32 vintReenrolments, ref Int32 vintRedeclarations)
        {
            // Counts rows in the caller's post-staging table. A section of 0 counts every row; any
            // other value counts only that section's rows.
            Boolean blnRes = true;
            try
            {
                if (vintFKSection == 0)
                {
                    vintAllCompanies = vdtCompanyAEPostStaging.Rows.Count;
                    // Submissions and letters count companies with at least one submission or
                    // communication, not the sum of those counts.
                    vintSubmissions = vdtCompanyAEPostStaging.Where(p => p.lngSubmissionsCount > 0).Count();
                    vintLetters = vdtCompanyAEPostStaging.Where(p => p.lngCommsCount > 0).Count();
                    // A sync counts only when a real last-sync date is set, above the default
                    // constant, and that date is more than seven days before now.
                    vintSyncs = vdtCompanyAEPostStaging.Where(p => p.dtmLastSyncedWithPensionProvider > clsDefaultColumnValues.dtm_DEFAULT_VALUE && p.dtmLastSyncedWithPensionProvider < DateTime.Now.AddDays(-7)).Count();
                    // Re-enrolments due are companies with no re-enrolment date yet whose
                    // three-year anniversary is at most three months away or already past. For
                    // example, an anniversary of 1 June becomes 1 March after AddMonths(-3), so it
                    // counts from 1 March onwards.
                    vintReenrolments = vdtCompanyAEPostStaging.Where(
                         p => p.dtmReEnrolmentDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE && p.dtmThreeYearAnniversary.AddMonths(-3) <= DateTime.Now).Count();
                    // Redeclarations count companies that have a re-enrolment date but whose
                    // redeclaration flag is still false.
                    vintRedeclarations = vdtCompanyAEPostStaging.Where(p =>
                         p.dtmReEnrolmentDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE
                         && p.blnAERedeclarationOfComplianceSubmitted == false).Count();
                }
                else
                {
                    // Same six rules as above, each with a section-key match added.
                    vintAllCompanies = vdtCompanyAEPostStaging.Where(s => s.lngFKSection == vintFKSection).Count();
                    vintSubmissions = vdtCompanyAEPostStaging.Where(p => p.lngSubmissionsCount > 0 && p.lngFKSection == vintFKSection).Count();
                    vintLetters = vdtCompanyAEPostStaging.Where(p => p.lngCommsCount > 0 && p.lngFKSection == vintFKSection).Count();
                    vintSyncs = vdtCompanyAEPostStaging.Where(p =>
                        p.dtmLastSyncedWithPensionProvider > clsDefaultColumnValues.dtm_DEFAULT_VALUE
                        && p.dtmLastSyncedWithPensionProvider < DateTime.Now.AddDays(-7) && p.lngFKSection == vintFKSection).Count();
                    vintReenrolments = vdtCompanyAEPostStaging.Where(
                         p => p.dtmReEnrolmentDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE
                             && p.dtmThreeYearAnniversary.AddMonths(-3) <= DateTime.Now && p.lngFKSection == vintFKSection).Count();
                    vintRedeclarations = vdtCompanyAEPostStaging.Where(p =>
                         p.dtmReEnrolmentDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE
                         && p.blnAERedeclarationOfComplianceSubmitted == false
                         && p.lngFKSection == vintFKSection).Count();
                }
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }
        /// <summary>
        /// Gets the warnings count for KPIs.
        /// </summary>
        public Boolean GetWarningsCountGlobalAutoEnrolmentKPIs(ref Int32 vintCount , CompanyAEStatus venmCompanyAEstatus, Int32 vlngFKSection)
        {
            // Uses the cached company status table and loads it through GetGlobalAutoEnrolmentRows
            // when nothing is cached yet.
            Boolean blnRes = true;
            try
            {
                if (dtCompanyAutoEnrolmentStatusBase == null)
                {
                    blnRes = GetGlobalAutoEnrolmentRows();
                }
                // For the Warnings status, the section key must match exactly, so 0 counts only
                // rows whose section key is 0 rather than all sections. Any other status returns
                // every cached row and ignores the section.
                if (venmCompanyAEstatus == CompanyAEStatus.Warnings)
                {
                    vintCount = dtCompanyAutoEnrolmentStatusBase.Where(p => p.dtmDutyStart < DateTime.Now && p.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE && p.intChecklistTasksCompleted != 100 && p.lngFKSection == vlngFKSection).Count();
                }
                else
                {
                    vintCount = dtCompanyAutoEnrolmentStatusBase.Count();
                }
            }
            catch (SqlException sqlEx)
            {
                blnRes = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }


        /// <summary>
        /// Gets the invoice dashboard KPI's.
        /// </summary>
        public Boolean GetInvoiceDashboardKPIs(ref Int32 rintAllInvoices, ref Int32 rintNotApproved, ref Int32 rintNotSent, ref Int32 rintOverdue, ref Int32 rintNotPaid, dstxInvoiceDashboard.vwInvoiceDashboardDataTable vdtInvoiceDashboard)
        {
            // Counts rows in the caller's invoice table. Only general exceptions are caught and
            // rethrown here, and the result is always true when no exception occurs.
            Boolean blnRes = true;
            try
            {
                rintAllInvoices = vdtInvoiceDashboard.Count();
                // Not approved means the status is WaitingForApproval, and not sent means the
                // status is Approved.
                rintNotApproved = vdtInvoiceDashboard.Where(p => p.lngenmStatus == Convert.ToInt32(GalneRen.Invoicing.Enums.InvoiceStatus.WaitingForApproval)).Count();
                rintNotSent = vdtInvoiceDashboard.Where(p => p.lngenmStatus == Convert.ToInt32(GalneRen.Invoicing.Enums.InvoiceStatus.Approved)).Count();
                // Overdue invoices are Sent invoices whose payment due date is before now, so they
                // are always included in the not-paid count on the next line.
                rintOverdue = vdtInvoiceDashboard.Where(p => p.dtmPaymentDueDate < DateTime.Now && p.lngenmStatus == Convert.ToInt32(GalneRen.Invoicing.Enums.InvoiceStatus.Sent)).Count();
                rintNotPaid = vdtInvoiceDashboard.Where(p => p.lngenmStatus == Convert.ToInt32(GalneRen.Invoicing.Enums.InvoiceStatus.Sent)).Count();
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRes;
        }
    }
}
