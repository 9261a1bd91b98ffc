/*
 * Narrows typed pension, activity and employee DataTables with DataView row-filter expressions,
 * copies the matching rows into fresh typed tables, binds them to the grid control and hands the
 * result back through ref parameters. Filter methods build the expression clause by clause,
 * joining clauses with " AND " only when an earlier clause exists, and return false when no row is
 * shown. The sort methods map a clicked header text to a column and replace the caller's ref table
 * with a sorted copy. The shared field kvpDataTableSorting remembers the last column and
 * direction, so a second click on the same header reverses the order. Paging stores the filters
 * and paging panel in the fields objDALPagingFilters and pnlPaging, shows one page of rows with
 * Skip/Take and rebuilds the page buttons.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;

using DORVAVO.Datasets.Extended;

using DORVAVO;
using clsDefaultColumnValues = DORVAVO.clsDefaultColumnValues;

using GalneRen.Generic.Constants;
using GalneRen.WorkManagement.Enums;
using GalneRen.WorkManagement.Constants;
using GalneRen.Pensions.Constants;
using GalneRen.Pensions.Enums;
using ActivityProgress = GalneRen.WorkManagement.Enums.ActivityProgress;

namespace NORMEVEX
{
    /// <summary>
    /// Summary description for clsDataGridView
    /// </summary>
    public partial class clsDataGridView
    {
        #region Filters

        #region EmployeesWithoutPassword

        /// <summary>
        /// Filters employees without a password by section and company. Example: section 4 and
        /// company 12 give "&lt;section column&gt; = 4 AND &lt;company column&gt; = 12". With
        /// company 12 alone the filter is just the company clause, because no " AND " is prefixed.
        /// Returns false, leaving the grid's DataSource and the ref table unchanged, when a filter
        /// was applied and matched nothing.
        /// </summary>
        public bool FilterEmployeesWithoutPassword(clsDataGridView vobjDataGridView,
                                                    clsDALCompanyFilters vobjCompanyFilters,
                                                    dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable vdtEmployeesWithoutPassword,
                                                    ref dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable rdtEmployeesWithoutPassword)
        {
            bool blnReturn = true;
            // Records whether any clause has been written, so a later clause knows whether it
            // needs " AND " and an empty result can be told apart from an empty source.
            bool blnFiltered = false;

            // An empty typed table receives the matches so that the returned table keeps the typed
            // schema the ref parameter requires.
            dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable
                dtFiltered = new dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable();

            // This is the source table's own DefaultView, not a new view, so the RowFilter set
            // below stays on that table's DefaultView after the method returns.
            DataView dv = vdtEmployeesWithoutPassword.DefaultView;

            string strRowFilter = "";

            try
            {
                // Zero or a negative id means no section restriction; the same convention applies
                // to the company id below.
                if (vobjCompanyFilters.intFKSection > 0)
                {
                    // The integer is concatenated straight into the expression, so no quoting is
                    // needed.
                    strRowFilter = rdtEmployeesWithoutPassword.lngPKSectionColumn.ColumnName + " = " + vobjCompanyFilters.intFKSection;
                    blnFiltered = true;
                }

                if (vobjCompanyFilters.intPKCompany > 0)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnFiltered);

                    strRowFilter += dtFiltered.lngPKCompanyColumn.ColumnName + " = " + vobjCompanyFilters.intPKCompany;

                    blnFiltered = true;
                }

                // An empty string clears the filter, so every row passes when neither id is set.
                dv.RowFilter = strRowFilter;

                // ToTable copies only the visible rows into an untyped table; merging them into
                // dtFiltered brings them back as typed rows.
                dtFiltered.Merge(dv.ToTable());

                // Three outcomes: matches are bound as a copy; no filter and no rows means the
                // source is empty, so its view is bound; filtered with no match returns false.
                if (dtFiltered.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = dtFiltered;

                    rdtEmployeesWithoutPassword = dtFiltered;
                }
                else if (!blnFiltered)
                {
                    vobjDataGridView.dgvControl.DataSource = dv;

                    rdtEmployeesWithoutPassword = vdtEmployeesWithoutPassword;
                }
                else
                {
                    blnReturn = false;
                }

                if (blnReturn)
                {
                    // Headers are set only when a table was bound, because the false case leaves
                    // the grid as it was.
                    SetEmployeesWithoutPasswordsColumnHeaders(vobjDataGridView.dgvControl, rdtEmployeesWithoutPassword);
                }

                // Binding a new DataSource lets the grid select a cell, so the selection is
                // cleared afterwards.
                vobjDataGridView.dgvControl.ClearSelection();
            }
            catch (Exception ex)
            {
                DataRow[] dr1 = dtFiltered.GetErrors();

                throw ex;
            }

            return blnReturn;
        }

        #endregion

        #region AutoEnrolment View

        #region PreStaging

        /// <summary>
        /// Filters the pre-staging auto-enrolment view by section and by one company status, each
        /// status being a condition on the staging date column dtmDutyStart. A filtered result with
        /// no rows still rebinds the grid to the empty copy, so the grid shows nothing, and the
        /// method returns false.
        /// </summary>
        public bool FilterPreStagingAutEnrolmentView(clsDataGridView vobjDataGridView,
                                                     clsDALPensionFundFilters vobjPensionFilters,
                                                     dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable vdtAEPreStaging,
                                                     ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtAEPreStagingFiltered)
        {
            bool blnReturn = true;

            bool blnFiltered = false;

            dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable dtFiltered =
                new dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable();

            // A new DataView is used, so the RowFilter is not left on the source table's
            // DefaultView.
            DataView dv = new DataView(vdtAEPreStaging);

            string strRowFilter = "";

            try
            {
                if (vobjPensionFilters.intFKSection > 0)
                {
                    strRowFilter += rdtAEPreStagingFiltered.lngFKSectionColumn.ColumnName + " = " + vobjPensionFilters.intFKSection + " ";
                    blnFiltered = true;
                }

                // Staged means the staging date is at or before now and later than
                // clsDefaultColumnValues.dtm_DEFAULT_VALUE.
                if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.Staged)
                {

                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += rdtAEPreStagingFiltered.dtmDutyStartColumn.ColumnName + " <= '" + DateTime.Now.ToString() + "' AND " +
                                     rdtAEPreStagingFiltered.dtmDutyStartColumn.ColumnName + " > '" +
                                         clsDefaultColumnValues.dtm_DEFAULT_VALUE.ToString() + "' ";
                    blnFiltered = true;
                }

                // NotStaged is the complement of Staged. The parentheses keep the OR inside this
                // clause; without them, "section = 4 AND a OR b" would also return rows of other
                // sections that meet b.
                if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.NotStaged)
                {
                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += "(" + rdtAEPreStagingFiltered.dtmDutyStartColumn.ColumnName + " > '" + DateTime.Now.ToString() + "' OR " +
                                         rdtAEPreStagingFiltered.dtmDutyStartColumn.ColumnName + " <= '" +
                                         clsDefaultColumnValues.dtm_DEFAULT_VALUE.ToString() + "') ";

                    blnFiltered = true;
                }

                // Warnings uses a strict "earlier than now", unlike the "<=" in Staged, and also
                // requires the checklist completion value to be below 100.
                if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.Warnings)
                {
                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += rdtAEPreStagingFiltered.dtmDutyStartColumn.ColumnName + " < '" + DateTime.Now.ToString() + "' AND " +
                                         rdtAEPreStagingFiltered.dtmDutyStartColumn.ColumnName + " > '" +
                                         clsDefaultColumnValues.dtm_DEFAULT_VALUE.ToString() + "' AND " +
                                         rdtAEPreStagingFiltered.intChecklistTasksCompletedColumn.ColumnName + " < 100 ";

                    blnFiltered = true;
                }

                dv.RowFilter = strRowFilter;

                dtFiltered.Merge(dv.ToTable());

                // The fallback to vdtAEPreStaging happens only when no clause was written and the
                // copy is empty, that is, when the source itself has no rows.
                if (dtFiltered.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = dtFiltered;

                    rdtAEPreStagingFiltered = dtFiltered;
                }
                else if (!blnFiltered)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtAEPreStaging;

                    rdtAEPreStagingFiltered = vdtAEPreStaging;
                }
                else
                {
                    // In this branch both the grid and the ref table get the empty copy, and the
                    // Rows.Clear below runs on that same empty table.
                    vobjDataGridView.dgvControl.DataSource = dtFiltered;

                    rdtAEPreStagingFiltered = dtFiltered;

                    blnReturn = false;
                }

                if (blnReturn)
                {
                    SetCompanyAutoEnrolmentStatusColumnHeaders(vobjDataGridView.dgvControl, rdtAEPreStagingFiltered);
                }
                else
                {
                    rdtAEPreStagingFiltered.Rows.Clear();
                }

                vobjDataGridView.dgvControl.ClearSelection();

                // Row colouring, height and first-row selection follow each rebind, because
                // changing the DataSource rebuilds the grid rows.
                SetWarningDataGridRowColor(vobjDataGridView.dgvControl);

                ResizeDatagridHeight();

                SelectFirstRow(vobjDataGridView);
            }
            catch (Exception ex)
            {
                DataRow[] dr1 = dtFiltered.GetErrors();

                throw ex;
            }

            return blnReturn;
        }

        #endregion

        #region PostStaging

        /// <summary>
        /// Filters the post-staging summary by section and by one status, each status testing a
        /// count or date column. When the source table has no rows, the filter, rebind, headers and
        /// colouring are all skipped: the method returns true and leaves the grid and ref table as
        /// they were.
        /// </summary>
        public bool FilterPostStagingAutEnrolmentView(clsDataGridView vobjDataGridView,
                                                     clsDALPensionFundFilters vobjPensionFilters,
                                                     dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable vdtAEPostStaging,
                                                     ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingFiltered)
        {
            bool blnReturn = true;

            bool blnFiltered = false;

            dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dtFiltered =
                new dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable();

            DataView dv = new DataView(vdtAEPostStaging);

            string strRowFilter = "";

            try
            {
                if (vdtAEPostStaging.Rows.Count > 0)
                {
                    if (vobjPensionFilters.intFKSection > 0)
                    {
                        strRowFilter += vdtAEPostStaging.lngFKSectionColumn.ColumnName + " = " + vobjPensionFilters.intFKSection + " ";
                        blnFiltered = true;
                    }
                    //Communications and submissions
                    if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.SubmissionsDue)
                    {

                        if (strRowFilter.Length > 0)
                        {
                            strRowFilter += " AND ";
                        }

                        // SubmissionsDue keeps companies with at least one pending submission;
                        // LettersDue below does the same with the communications count.
                        strRowFilter += vdtAEPostStaging.lngSubmissionsCountColumn.ColumnName + " > 0 ";


                        blnFiltered = true;
                    }

                    //Communications

                    if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.LettersDue)
                    {

                        if (strRowFilter.Length > 0)
                        {
                            strRowFilter += " AND ";
                        }

                        strRowFilter += vdtAEPostStaging.lngCommsCountColumn.ColumnName + " > 0 ";


                        blnFiltered = true;
                    }
                    //Ongoing Monitoring
                    if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.SyncsDue)
                    {
                        if (strRowFilter.Length > 0)
                        {
                            strRowFilter += " AND ";
                        }

                        // SyncsDue keeps companies whose last sync with the pension provider is
                        // more than seven days old but later than the default date. Example: run
                        // on day 10, rows last synced before day 3 at the same time of day are
                        // kept.
                        strRowFilter += vdtAEPostStaging.dtmLastSyncedWithPensionProviderColumn.ColumnName + " < '" + DateTime.Now.AddDays(-7).ToString() +
                                        "'  AND " + vdtAEPostStaging.dtmLastSyncedWithPensionProviderColumn.ColumnName + " > '" + clsDefaultColumnValues.dtm_DEFAULT_VALUE.ToString() + "' ";

                        blnFiltered = true;
                    }

                    //Re Enrols Due
                    if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.Reenrolment)
                    {

                        if (strRowFilter.Length > 0)
                        {
                            strRowFilter += " AND ";
                        }

                        // Reenrolment keeps rows whose re-enrolment date is not later than the
                        // default date and whose three-year anniversary is no earlier than three
                        // months ago. The AddMonths value is concatenated directly, which calls
                        // the same DateTime.ToString() as the other clauses.
                        strRowFilter += vdtAEPostStaging.dtmReEnrolmentDateColumn.ColumnName + " <= '" + clsDefaultColumnValues.dtm_DEFAULT_VALUE.ToString() + "'  AND " +
                                        vdtAEPostStaging.dtmThreeYearAnniversaryColumn.ColumnName + " >= '" + DateTime.Now.AddMonths(-3) + "' ";

                        blnFiltered = true;
                    }

                    //Re Declare Compliance
                    if (vobjPensionFilters.enmCompanyAEStatus == CompanyAEStatus.Redeclaration)
                    {

                        if (strRowFilter.Length > 0)
                        {
                            strRowFilter += " AND ";
                        }

                        // Redeclaration keeps rows that have a re-enrolment date later than the
                        // default but whose redeclaration flag is False, a boolean literal in
                        // DataView expressions.
                        strRowFilter += vdtAEPostStaging.dtmReEnrolmentDateColumn.ColumnName + " > '" + clsDefaultColumnValues.dtm_DEFAULT_VALUE.ToString() + "'  AND " +
                                        vdtAEPostStaging.blnAERedeclarationOfComplianceSubmittedColumn.ColumnName + " = False ";

                        blnFiltered = true;
                    }

                    dv.RowFilter = strRowFilter;

                    dtFiltered.Merge(dv.ToTable());

                    // The outcomes match the pre-staging filter: matches bound, an empty
                    // unfiltered source bound as is, and a filtered empty result bound as an empty
                    // copy with false returned.
                    if (dtFiltered.Rows.Count > 0)
                    {
                        vobjDataGridView.dgvControl.DataSource = dtFiltered;

                        rdtAEPostStagingFiltered = dtFiltered;
                    }
                    else if (!blnFiltered)
                    {
                        vobjDataGridView.dgvControl.DataSource = vdtAEPostStaging;

                        rdtAEPostStagingFiltered = vdtAEPostStaging;
                    }
                    else
                    {
                        vobjDataGridView.dgvControl.DataSource = dtFiltered;

                        rdtAEPostStagingFiltered = dtFiltered;

                        blnReturn = false;
                    }

                    if (blnReturn)
                    {
                        SetCompanyAutoEnrolmentSummaryPostStagingHeaders(vobjDataGridView.dgvControl, rdtAEPostStagingFiltered);
                    }
                    else
                    {
                        rdtAEPostStagingFiltered.Rows.Clear();
                    }

                    vobjDataGridView.dgvControl.ClearSelection();

                    SetCompanyAutoEnrolmentStatusPostStagingWarningDataGridRowColor(vobjDataGridView.dgvControl);

                    ResizeDatagridHeight();

                    SelectFirstRow(vobjDataGridView);
                }
            }
            catch (Exception ex)
            {
                DataRow[] dr1 = dtFiltered.GetErrors();

                throw ex;
            }

            return blnReturn;
        }
        #endregion

        #endregion

        #region ActivityView

        /// <summary>
        /// Filters the activity view by state, section, company, progress, assigned users and
        /// due-date window. Unlike the other filters, it empties the caller's ref table and merges
        /// the matches into it, so the same table instance is reused. When nothing matches, the
        /// method returns false and does not rebind, recolour or resize the grid.
        /// </summary>
        public bool FilterActivityView(clsDataGridView vobjDataGridView,
                                        int vintPKSection,
                                        int vintPKCompany,
                                        ActivityState venmActivityState,
                                        ActivityProgress venmActivityProgress,
                                        DateTime vdtmFromDate,
                                        DateTime vdtmToDate,
                                        dstxActivities.vwActivitiesDataTable vdtActivity,
                                        List<string> lsAssignedTo,
                                        ref dstxActivities.vwActivitiesDataTable rdtActivityFiltered)
        {
            bool blnReturn = true;

            string strRowFilter = "";

            DataView dv = new DataView(vdtActivity);

            

            try
            {
                //State Has Changed 
                // 3 = Warning
                // <> 3 = State
                
                if (venmActivityState == ActivityState.Warning)
                {
                    
                    // The Warning state is not a stored state value; it selects rows whose warning
                    // text is non-empty. Because a state clause is always written, every later
                    // clause is prefixed with " AND ".
                    strRowFilter = "LEN(" + vdtActivity.strWarningColumn.ColumnName + ") > 0 ";
                }
                else
                {
                    // The enum is written as its integer value because the state column holds
                    // numbers.
                    strRowFilter = vdtActivity.lngenmStateColumn.ColumnName + " = " +
                            Convert.ToInt32(venmActivityState).ToString() + " ";
                }
                //Section
                if (vintPKSection > 0)
                {
                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += vdtActivity.lngPKSectionColumn.ColumnName + " = " + vintPKSection.ToString() + " ";
                }
                //Company
                if (vintPKCompany > 0)
                {
                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += vdtActivity.lngPKCompanyColumn.ColumnName + " = " + vintPKCompany.ToString() + " ";
                }
                //Progress
                if (venmActivityProgress > 0)
                {
                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += vdtActivity.lngenmProgressColumn.ColumnName + " = " +
                                        Convert.ToInt32(venmActivityProgress).ToString() + " ";
                }
                //Users

                if (lsAssignedTo.Count > 0)
                {
                    // Builds one parenthesised OR group. For example, ["x'y", "z"] gives
                    // "(<column> = 'x''y' OR <column> = 'z')". A null name becomes '', and
                    // apostrophes are doubled because that is how a quote is escaped inside a
                    // DataView string literal.
                    string strAssignedToRowFilter = "";
                    strAssignedToRowFilter = "(";

                    for (int i = 0; i < lsAssignedTo.Count; i++)
                    {
                        strAssignedToRowFilter += vdtActivity.strAssignedToColumn.ColumnName + " = '" + (lsAssignedTo[i] ?? "").Replace("'", "''") + "'";

                        // " OR " goes only between names, never after the last one.
                        if (i < lsAssignedTo.Count - 1)
                        {
                            strAssignedToRowFilter += " OR ";
                        }
                    }
                    strAssignedToRowFilter += ")";

                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += strAssignedToRowFilter;
                }
                //Due Dates
                //                                   Pending or new
                if (venmActivityState == ActivityState.Active)
                {
                    if (strRowFilter.Length > 0)
                    {
                        strRowFilter += " AND ";
                    }

                    strRowFilter += "(" + vdtActivity.dtmDueDateColumn.ColumnName + " >= '" + vdtmFromDate.Date + "'  AND " +
                                            vdtActivity.dtmDueDateColumn.ColumnName + " < '" + vdtmToDate.Date.AddDays(1) + "') ";
                }
                else
                {
                    // For other states, equal from and to dates drop the lower bound, so
                    // everything due up to the end of that day is kept, overdue items included.
                    if (vdtmFromDate == vdtmToDate)
                    {
                        if (strRowFilter.Length > 0)
                        {
                            strRowFilter += " AND ";
                        }

                        strRowFilter += vdtActivity.dtmDueDateColumn.ColumnName + " < '" + vdtmToDate.Date.AddDays(1) + "' ";
                    }
                    else
                    {
                        if (strRowFilter.Length > 0)
                        {
                            strRowFilter += " AND ";
                        }

                        strRowFilter += "(" + vdtActivity.dtmDueDateColumn.ColumnName + " >= '" + vdtmFromDate.Date + "'  AND " +
                                                vdtActivity.dtmDueDateColumn.ColumnName + " < '" + vdtmToDate.Date.AddDays(1) + "') ";
                    }
                }

                dv.RowFilter = strRowFilter;
                
                DataTable dtTest = dv.ToTable();
               
                // Clearing before Merge drops the previous call's rows; otherwise Merge would add
                // to them, or update them by primary key if the table has one.
                rdtActivityFiltered.Rows.Clear();

          
                rdtActivityFiltered.Merge(dv.ToTable());

                // The grid is bound to the caller's table itself, so later sorts or filters on
                // that instance are reflected wherever it is held.
                if (rdtActivityFiltered.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = rdtActivityFiltered;

                    SetWarningDataGridRowColor(vobjDataGridView.dgvControl, false);

                    ResizeDatagridHeight(vobjDataGridView);

                    vobjDataGridView.dgvControl.ClearSelection();
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] dr1 = vdtActivity.GetErrors();
                DataRow[] dr2 = rdtActivityFiltered.GetErrors();

                blnReturn = false;

                throw ex;
            }

            return blnReturn;
        }

       

        #endregion

        #region Sorting

        #region Auto Enrolment View

        #region PreStaging

        /// <summary>
        /// Sorts the pre-staging table by the column behind the clicked header. "All" and "View" do
        /// nothing. A header text with no matching case, which is an exact case-sensitive match,
        /// still rebinds the table and reapplies the row colours without reordering.
        /// </summary>
        public bool SortPreStagingAutEnrolmentView(clsDataGridView vobjDataGridView,
                                                     string vstrHeaderClicked,
                                                     ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtAEPreStagingFiltered)
        {
            bool blnReturn = true;

            

            try
            {
                if (vstrHeaderClicked != "All" &&
                    vstrHeaderClicked != "View")
                {
                    switch (vstrHeaderClicked)
                    {

                        case "Beneficiary Name":
                            SortAEPreStagingDataTable(rdtAEPreStagingFiltered.strBeneficiaryColumn.ColumnName, ref rdtAEPreStagingFiltered);
                            break;
                        case "% Complete":
                            SortAEPreStagingDataTable(rdtAEPreStagingFiltered.intChecklistTasksCompletedColumn.ColumnName, ref rdtAEPreStagingFiltered);
                            break;
                        case "Company Name":
                            SortAEPreStagingDataTable(rdtAEPreStagingFiltered.strCompanyNameColumn.ColumnName, ref rdtAEPreStagingFiltered);
                            break;
                        case "Talmevik Assessing":
                            SortAEPreStagingDataTable(rdtAEPreStagingFiltered.blnAllowTalmevikToAssessWorkersColumn.ColumnName, ref rdtAEPreStagingFiltered);
                            break;
                        case "Staging Date":
                            SortAEPreStagingDataTable(rdtAEPreStagingFiltered.dtmDutyStartColumn.ColumnName, ref rdtAEPreStagingFiltered);
                            break;
                    
                    }


                    // The sort helper points the ref at a new table, so the grid must be rebound
                    // or it would keep showing the old instance.
                    vobjDataGridView.dgvControl.DataSource = rdtAEPreStagingFiltered;

                    SetWarningDataGridRowColor(vobjDataGridView.dgvControl);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        #endregion

        #region PostStaging

        /// <summary>
        /// Same header-to-column mapping for the post-staging table, but with no "All"/"View"
        /// guard: any header causes a rebind and recolour, sorted or not.
        /// </summary>
        public bool SortPostStagingAutEnrolmentView(clsDataGridView vobjDataGridView,
                                                     string vstrHeaderClicked,
                                                     ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStagingFiltered)
        {
            bool blnReturn = true;



            try
            {
               

                    switch (vstrHeaderClicked)
                    {

                        case "Last Synced":
                            SortAEPostStagingDataTable(rdtAEPostStagingFiltered.dtmLastSyncedWithPensionProviderColumn.ColumnName, ref rdtAEPostStagingFiltered);
                            break;
                        case "Communications Due":
                            SortAEPostStagingDataTable(rdtAEPostStagingFiltered.lngCommsCountColumn.ColumnName, ref rdtAEPostStagingFiltered);
                            break;
                        case "Submissions Pending":
                            SortAEPostStagingDataTable(rdtAEPostStagingFiltered.lngSubmissionsCountColumn.ColumnName, ref rdtAEPostStagingFiltered);
                            break;
                        case "Company Name":
                            SortAEPostStagingDataTable(rdtAEPostStagingFiltered.strCompanyNameColumn.ColumnName, ref rdtAEPostStagingFiltered);
                            break;
                        case "Default Pension Fund":
                            SortAEPostStagingDataTable(rdtAEPostStagingFiltered.strPensionFundNameColumn.ColumnName, ref rdtAEPostStagingFiltered);
                            break;

                    }


                    // Rebinding is required for the same reason as in the pre-staging sort: the
                    // ref now points to a new sorted table.
                    vobjDataGridView.dgvControl.DataSource = rdtAEPostStagingFiltered;

                    SetCompanyAutoEnrolmentStatusPostStagingWarningDataGridRowColor(vobjDataGridView.dgvControl);
                
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        #endregion

        #endregion Auto Enrolment View

        /// <summary>
        /// Sort the PreStage Datatable
        /// </summary>
        /// <param name="vstrField">Field to sort on</param>
        /// <param name="rdtToSort">DataTable to sort</param>
        /// <returns>Success/Failed</returns>
        private bool SortAEPreStagingDataTable(string vstrField,
                                            ref  dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtToSort)
        {
            // kvpDataTableSorting holds the last sorted column name and whether that sort was
            // ascending. It is shared with the post-staging helper, and the comparison uses only
            // the column name. Example: three clicks on one column give ascending, descending,
            // ascending; switching to another column always starts ascending.
            bool blnReturn = true;

            DataView dv = new DataView(rdtToSort);

            dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable
                dtSorted = new dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable();

            try
            {
                if (kvpDataTableSorting.Key == vstrField)
                {
                    if (kvpDataTableSorting.Value)
                    {
                        kvpDataTableSorting = new KeyValuePair<string, bool>(vstrField, false);


                        dv.Sort = vstrField + " desc";
                    }
                    else
                    {
                        kvpDataTableSorting = new KeyValuePair<string, bool>(vstrField, true);

                        dv.Sort = vstrField;
                    }
                }
                else
                {
                    kvpDataTableSorting = new KeyValuePair<string, bool>(vstrField, true);

                    dv.Sort = vstrField;
                }
               

                // Setting dv.Sort orders only the view, not the table, so the ordered rows are
                // copied into a new typed table and the ref is pointed at it.
                dtSorted.Merge(dv.ToTable());

                rdtToSort = dtSorted;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Sort the PostStage Datatable
        /// </summary>
        /// <param name="vstrField">Field to sort on</param>
        /// <param name="rdtToSort">DataTable to sort</param>
        /// <returns>Success/Failed</returns>
        private bool SortAEPostStagingDataTable(string vstrField,
                                            ref  dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtToSort)
        {
            // The toggle and copy logic are identical to the pre-staging helper, applied to the
            // post-staging summary type, and share the same kvpDataTableSorting state.
            bool blnReturn = true;

            DataView dv = new DataView(rdtToSort);

            dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable
                dtSorted = new dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable();

            try
            {
                if (kvpDataTableSorting.Key == vstrField)
                {
                    if (kvpDataTableSorting.Value)
                    {
                        kvpDataTableSorting = new KeyValuePair<string, bool>(vstrField, false);


                        dv.Sort = vstrField + " desc";
                    }
                    else
                    {
                        kvpDataTableSorting = new KeyValuePair<string, bool>(vstrField, true);

                        dv.Sort = vstrField;
                    }
                }
                else
                {
                    kvpDataTableSorting = new KeyValuePair<string, bool>(vstrField, true);

                    dv.Sort = vstrField;
                }
               

                dtSorted.Merge(dv.ToTable());

                rdtToSort = dtSorted;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;

        }
        #endregion

        /// <summary>
        /// Appends " AND " only when an earlier clause was written, so the first clause has no
        /// leading operator. It always returns true.
        /// </summary>
        internal bool CheckAndAddAndStatementToRowFilter(ref string vstrRowFilter, bool vblnFiltered)
        {
            bool blnReturn = true;

            try
            {
                if (vblnFiltered)
                {
                    vstrRowFilter = vstrRowFilter + " AND ";
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        #endregion

        #region Paging

        #region All methods

        /// <summary>
        ///     Page a DataGridView
        /// </summary>
        /// <param name="vobjDataGridView">DataGridView</param>
        /// <param name="vdt">DataTable to Page</param>
        /// <param name="vobjDALFilters">Filters</param>
        /// <param name="vpnlPaging">Paging Control</param>
        /// <returns>Success/Failed</returns>
        public bool PageDataGridView(clsDataGridView vobjDataGridView,
                                        DataTable vdt,
                                        clsDALFilters vobjDALFilters,
                                        Panel vpnlPaging)
        {
            // Shows one page of vdt in the grid and refreshes the paging buttons. The filters
            // object is kept in objDALPagingFilters by reference, so the page reset below is also
            // seen by the caller.
            bool blnReturn = true;

            //The button to set the current page of
            Button btnPage = new Button();

            int intCurrentPage;

            DataTable dtPaged = new DataTable();

            try
            {
                #region Set Object Properties

                //Set the Filters Proeprty
                objDALPagingFilters = vobjDALFilters;

                //Set The paging panel
                pnlPaging = vpnlPaging;
                #endregion

                //The taken values are made up of the page number and the amount rows per page
                //This will take that amount after the skip's have been done
                if (vdt.Rows.Count > vobjDALFilters.intRowsPerPage)
                {
                    // Example: page 3 with 20 rows per page skips 40 rows and takes rows 41 to 60.
                    // A page past the last one yields no rows, and CopyToDataTable throws
                    // InvalidOperationException on an empty sequence. When every row fits on one
                    // page, this branch is skipped and the grid keeps its current DataSource.
                    var vali = from dtRow in vdt.AsEnumerable()
                               .Skip((vobjDALFilters.intPageNumber - 1) * vobjDALFilters.intRowsPerPage)
                               .Take(vobjDALFilters.intRowsPerPage)
                               select dtRow;

                    //Merge and copy
                    dtPaged.Merge(vali.CopyToDataTable());

                    //Set the datagrid 
                    vobjDataGridView.dgvControl.DataSource = dtPaged;

                    // Clearing the selection, resizing, recolouring and selecting the first row
                    // are done only when a page was bound here.
                    vobjDataGridView.dgvControl.ClearSelection();

                    //Change the Height
                    ResizeDatagridHeight();
                    //Change the warning colours
                    SetWarningDataGridRowColor(vobjDataGridView.dgvControl);

                    SelectFirstRow(vobjDataGridView);
                }

                // Paging buttons are rebuilt only when a panel was given. The current page comes
                // from the current page button's text, so that text must parse as an integer. The
                // total page count uses ceiling division: 45 rows at 20 per page gives (45 + 19) /
                // 20 = 3.
                if (pnlPaging != null)
                {
                    //Add new Buttons
                    SetPagingButtons();

                    //Get the current
                    btnPage = GetCurrentPageButton();

                    //Convert the Buttons text tostring
                    intCurrentPage = Convert.ToInt32(btnPage.Text);

                    //Calculate the totalnumber of pages
                    intTotalNumberOfPages = (vdt.Rows.Count + vobjDALFilters.intRowsPerPage - 1) / vobjDALFilters.intRowsPerPage;

                    //If there were results
                    if (dgvControl.Rows.Count > 0)
                    {
                        pnlPaging.Enabled = true;

                        //Set the buttons properties
                        SetAllPagingButtonDesigns(btnPage);
                    }
                    else
                    {
                        // With no rows showing, the page number returns to 1 and the panel is
                        // disabled, so no page button can be clicked.
                        objDALPagingFilters.intPageNumber = 1;
                        pnlPaging.Enabled = false;
                    }
                }

                

            }
            catch (Exception ex)
            {
                throw ex;
            }


            return blnReturn;
        }

        #endregion

        #endregion
    }
}
