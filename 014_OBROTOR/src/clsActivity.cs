/*
 * Coordinates activity records: it reads them through clsDALActivity, saves one activity together
 * with its company or section link in a single SQL transaction, deletes activity and link pairs,
 * builds recurring series, and shifts or reassigns whole sequences. A series flows from
 * SaveActivityRecord or SaveActivityAndSubsequentActivities into a week or month builder, which
 * loops over periods and calls SaveOneOffActivity. That method looks up the activity type, moves
 * the due date off non-working days with MoveDueDateIfFallsOnNonWorkingDay, stamps the payslip
 * date and tax year, and calls SaveActivity. GetNextActivity instead derives the following period
 * from the latest stored activity. The class holds no fields, so methods share state only through
 * rows and tables passed to them, and the seed tblActivityRow given to a series builder is
 * rewritten on every pass. Most methods return a bool from the layer below and rethrow any
 * exception instead of returning false.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX;
using DraleRix.Payroll.Calendar;
using DraleRix.Payroll.Calendar.Enums;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Declares no fields, so the methods that create another clsActivity to call GetActivityRow,
    /// SaveRow or DeleteActivityRow get the same behavior as calling them on this instance.
    /// </summary>
    public class clsActivity
    {
        /// <summary>
        /// Fills the activities view table from the filter object through
        /// clsDALActivity.SelectRows. The bool result is whatever the DAL returns. Both catch
        /// blocks set false and then rethrow, so a caller never sees false from an exception, only
        /// the exception itself. The same wrapper shape is repeated by most public readers further
        /// down.
        /// </summary>
        public bool GetActivityCompanyLinkRows(ref dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                // The table is passed by ref so the DAL can fill or replace it, and the caller's
                // variable then holds the result.
                blnReturn = objDalActivity.SelectRows(ref rdtActivity, vobjDALActivityFilters);
            }
            catch(SqlException sex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw sex;
            }
            catch(Exception ex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw ex;
            }

            //Return
            return blnReturn;
        }

        /// <summary>
        /// Same flow as GetActivityCompanyLinkRows, but reads through SelectUserActivityRows, still
        /// into the activities view table and with the same filter type.
        /// </summary>
        public bool GetUserActivityCompanyLinkRows(ref dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectUserActivityRows(ref rdtActivity, vobjDALActivityFilters);
            }
            catch(SqlException sex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw sex;
            }
            catch(Exception ex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw ex;
            }

            //Return
            return blnReturn;
        }

        /// <summary>
        /// Same wrapper shape calling SelectActivities; which rows come back is decided by the DAL
        /// and the filter object alone.
        /// </summary>
        public bool GetActivities(ref dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectActivities(ref rdtActivity, vobjDALActivityFilters);
            }
            catch(SqlException sex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw sex;
            }
            catch(Exception ex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw ex;
            }

            //Return
            return blnReturn;
        }

        /// <summary>
        /// Reads through SelectLastRow into the view table. Nothing here checks how many rows
        /// arrive, so a caller that reads row 0 must check Rows.Count first.
        /// </summary>
        public bool GetLastActivityCompanyLinkRow(ref dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectLastRow(ref rdtActivity, vobjDALActivityFilters);
            }
            catch(SqlException sex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw sex;
            }
            catch(Exception ex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw ex;
            }

            //Return
            return blnReturn;
        }
        
        /// <summary>
        /// Fills a tblActivity table, not the view, with what
        /// SelectLatestActivityByCompanyAndActivityType returns for one company and one activity
        /// type. GetNextActivity depends on this method and reads row 0 of the result, so with no
        /// matching activity the indexing there throws.
        /// </summary>
        public bool GetLatestActivityByCompanyAndActivityType(ref dstActivity.tblActivityDataTable rdtActivity, int vintPKCompany, int vintPKLUActivityType)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectLatestActivityByCompanyAndActivityType(ref rdtActivity, vintPKCompany, vintPKLUActivityType);
            }
            catch(SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch(Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills the KPI result table through SelectRowsForFilterAndCount. Unlike the per-user
        /// variant below it takes no filter, so the selection is fixed by the DAL.
        /// </summary>
        public bool GetActivityRowsForKPIs(ref dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable rdtActivity)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectRowsForFilterAndCount(ref rdtActivity);
            }
            catch(SqlException sex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw sex;
            }
            catch(Exception ex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw ex;
            }

            //Return
            return blnReturn;
        }

        /// <summary>
        /// Per-user KPI rows: the filter object is handed unchanged to
        /// SelectUserActivityRowsForFilterAndCount, which fills the user KPI table by ref.
        /// </summary>
        public bool GetUserActivityRowsForKPIs(ref dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectUserActivityRowsForFilterAndCount(ref rdtActivity, vobjDALActivityFilters);
            }
            catch(SqlException sex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw sex;
            }
            catch(Exception ex)
            {
                //Return Fail
                blnReturn = false;
                //Throw Error
                throw ex;
            }

            //Return
            return blnReturn;
        }
        
        //Pagination Functions
        public bool InsertActivityRecordAtEndOfSequence()
        {
            bool blnReturn = true;

            return blnReturn;
        }

        //Save Functionality
        public bool SaveActivity(dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLError)
        {
            // Saves one activity and, for a new activity, its company link, inside one
            // transaction. When vdrActivity has a positive lngPKActivity the stored row is loaded
            // and overwritten column by column, so only the activity is updated and
            // vdrCompanyActivity is not read. Otherwise a new row is built and inserted, and a
            // link row pointing at the new key is inserted in the same transaction; the commit
            // happens only if both saves report success. Messages from lower layers go into
            // rlsBLLError.
            bool blnReturn = true;
            clsActivity objClsActivity = new clsActivity();
            clsCompanyActivity objClsCompActivity = new clsCompanyActivity();
            clsConnection objClsConnection = new clsConnection();
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            dstActivity.tblActivityRow drActivity;
            dstCompanyActivity.tblCompanyActivityDataTable dtCompanyActivity = new dstCompanyActivity.tblCompanyActivityDataTable();
            dstCompanyActivity.tblCompanyActivityRow drCompanyActivity;
            string strConnection = "";
            SqlTransaction strTrans = null;
            int intPKRowJustInserted = 0;
            int intPK = 0;
            bool blnInsert = false;

            try
            {
                // GetConnectionString writes the connection string into strConnection by ref; an
                // empty or bad string makes Open below throw, which lands in the catch blocks.
                objClsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnDB_Manager = new SqlConnection(strConnection);
                SqlCommand cmdDB_Manager = cnnDB_Manager.CreateCommand();
                cnnDB_Manager.Open();
                // The connection and this transaction are handed by ref to every SaveRow call
                // below, so the activity insert and its link insert are committed or rolled back
                // as one unit.
                strTrans = cnnDB_Manager.BeginTransaction();
                cmdDB_Manager.Transaction = strTrans;

                // A key of 0 or less is treated as a new activity. The series builders rely on
                // this: they pass the same seed row again and again and never write the inserted
                // key back to it, so each pass inserts a fresh activity.
                if (vdrActivity.lngPKActivity > 0)
                {
                    intPK = vdrActivity.lngPKActivity;

                    // Loads the stored activity into dtActivity. The next line takes Rows[0], so
                    // the key must exist; otherwise the indexing throws and the catch block rolls
                    // the transaction back before rethrowing.
                    objClsActivity.GetActivityRow(intPK, ref dtActivity);

                    drActivity = (dstActivity.tblActivityRow) dtActivity.Rows[0];
                    // Copying onto the loaded row, rather than saving vdrActivity itself, keeps
                    // the stored lngPKActivity on the row being saved, so SaveRow takes its update
                    // path. Null source columns become defaults instead of throwing.
                    blnReturn = TransferActivityValuesToActivity(ref vdrActivity, ref drActivity); 
                }
                else
                {
                    // Remembered so that a link row is created only for a new activity, and only
                    // after the activity insert has produced its key.
                    blnInsert = true;
                    //Create new row here...
                    drActivity = (dstActivity.tblActivityRow) dtActivity.NewRow();
                    // Each value is read through its typed property, which throws for a DBNull
                    // column, so every one of these columns must be set on vdrActivity before an
                    // insert. The new row comes from NewRow and is never added to dtActivity; it
                    // exists only to be handed to SaveRow.
                    drActivity.blnRecurringActivity = vdrActivity.blnRecurringActivity;
                    drActivity.dblActualDuration = vdrActivity.dblActualDuration;
                    drActivity.dblEstimatedDuration = vdrActivity.dblEstimatedDuration;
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

                // TransferActivityValuesToActivity returns true or throws, and the insert path
                // leaves blnReturn at true, so this block runs whenever no exception was raised
                // above.
                if (blnReturn == true)
                {
                    // On insert, SaveRow writes the new activity key into intPKRowJustInserted; on
                    // update that variable stays 0, because the update call does not receive it.
                    if (objClsActivity.SaveRow(drActivity, ref intPKRowJustInserted, ref rlsBLLError, ref cnnDB_Manager, ref strTrans))
                    {
                        if (blnInsert)
                        {
                            // The link row is built only from lngFKCompany of vdrCompanyActivity
                            // plus the activity key just produced; any other column of the passed
                            // link row is ignored.
                            drCompanyActivity = (dstCompanyActivity.tblCompanyActivityRow) dtCompanyActivity.NewRow();
                            //Create new link row
                            drCompanyActivity.lngFKActivity = intPKRowJustInserted;
                            drCompanyActivity.lngFKCompany = vdrCompanyActivity.lngFKCompany;

                            // intPKRowJustInserted is passed again by ref. The activity key has
                            // already been copied into the link row, so afterwards the variable
                            // may hold the link row's key instead without affecting the saved
                            // link.
                            if (objClsCompActivity.SaveRow(drCompanyActivity, ref intPKRowJustInserted, ref rlsBLLError, ref cnnDB_Manager, ref strTrans))
                            {
                                // Commit only after both the activity and its link row are saved;
                                // a false from either SaveRow rolls back both.
                                strTrans.Commit();
                                blnReturn = true;
                            }
                            else
                            {
                                strTrans.Rollback();
                                blnReturn = false;
                            }
                        }
                        else
                        {
                            // Update path: only the activity row was written, so it is committed
                            // alone.
                            strTrans.Commit();
                            blnReturn = true;
                        }
                    }
                    else
                    {
                        strTrans.Rollback();
                        blnReturn = false;
                    }
                }

                cnnDB_Manager.Close();
            }
            catch (SqlException sex)
            {
                // Any exception after the transaction began undoes the insert pair or the update
                // before it is rethrown to the caller.
                strTrans.Rollback();
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                strTrans.Rollback();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Section counterpart of the company SaveActivity: identical load-or-build step,
        /// transaction and commit rules, but a new activity is linked through a tblSectionActivity
        /// row whose lngFKSection comes from vdrSectionActivity. On update the section link row is
        /// neither read nor changed.
        /// </summary>
        public bool SaveActivity(dstActivity.tblActivityRow vdrActivity, dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsActivity objClsActivity = new clsActivity();
            clsSectionActivity objClsSectionActivity = new clsSectionActivity();
            clsConnection objClsConnection = new clsConnection();
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            dstActivity.tblActivityRow drActivity;
            dstSectionActivity.tblSectionActivityDataTable dtSectionActivity = new dstSectionActivity.tblSectionActivityDataTable();
            dstSectionActivity.tblSectionActivityRow drSectionActivity;
            string strConnection = "";
            SqlTransaction strTrans = null;
            int intPKRowJustInserted = 0;
            int intPK = 0;
            bool blnInsert = false;

            try
            {
                objClsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnDB_Manager = new SqlConnection(strConnection);
                SqlCommand cmdDB_Manager = cnnDB_Manager.CreateCommand();
                cnnDB_Manager.Open();
                strTrans = cnnDB_Manager.BeginTransaction();
                cmdDB_Manager.Transaction = strTrans;

                if (vdrActivity.lngPKActivity > 0)
                {
                    intPK = vdrActivity.lngPKActivity;

                    objClsActivity.GetActivityRow(intPK, ref dtActivity);

                    // As in the company overload, a row must exist for the given key or this
                    // indexing throws and the transaction is rolled back.
                    drActivity = (dstActivity.tblActivityRow)dtActivity.Rows[0];
                    blnReturn = TransferActivityValuesToActivity(ref vdrActivity, ref drActivity); 
                }
                else
                {
                    blnInsert = true;
                    //Create new row here...
                    drActivity = (dstActivity.tblActivityRow) dtActivity.NewRow();
                    drActivity.blnRecurringActivity = vdrActivity.blnRecurringActivity;
                    drActivity.dblActualDuration = vdrActivity.dblActualDuration;
                    drActivity.dblEstimatedDuration = vdrActivity.dblEstimatedDuration;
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

                if (blnReturn == true)
                {
                    if (objClsActivity.SaveRow(drActivity, ref intPKRowJustInserted, ref rlsBLLError, ref cnnDB_Manager, ref strTrans))
                    {
                        if (blnInsert)
                        {
                            drSectionActivity = (dstSectionActivity.tblSectionActivityRow) dtSectionActivity.NewRow();
                            //Create new link row
                            drSectionActivity.lngFKActivity = intPKRowJustInserted;
                            // Only lngFKSection is taken from the passed link row; the activity
                            // key comes from the insert just made inside this transaction.
                            drSectionActivity.lngFKSection = vdrSectionActivity.lngFKSection;

                            // The section link and the activity share one transaction, so a false
                            // here rolls back the activity insert too and the method returns
                            // false.
                            if (objClsSectionActivity.SaveRow(drSectionActivity, ref intPKRowJustInserted, ref rlsBLLError, ref cnnDB_Manager, ref strTrans))
                            {
                                strTrans.Commit();
                                blnReturn = true;
                            }
                            else
                            {
                                strTrans.Rollback();
                                blnReturn = false;
                            }
                        }
                        else
                        {
                            strTrans.Commit();
                            blnReturn = true;
                        }
                    }
                    else
                    {
                        strTrans.Rollback();
                        blnReturn = false;
                    }
                }

                cnnDB_Manager.Close();
            }
            catch (SqlException sex)
            {
                strTrans.Rollback();
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                strTrans.Rollback();
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Copies 26 editable columns from the source row onto the target row, replacing each null
        /// with a default: false for the flag, 0.0 for durations,
        /// clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates, 0 for integer columns and an empty
        /// string for text. lngPKActivity is not copied, which keeps the target's stored key. Each
        /// null test names its column by string, so a renamed column must be renamed in these
        /// strings too, or IsNull throws. The method returns true or throws.
        /// </summary>
        private bool TransferActivityValuesToActivity(ref dstActivity.tblActivityRow rdrActivitySource, ref dstActivity.tblActivityRow rdrActivityTarget)
        {
            bool blnReturn = true;

            try
            {
                // IsNull has to come before the typed read: reading a typed property on a DBNull
                // column throws, while IsNull only tests the value.
                if (rdrActivitySource.IsNull("blnRecurringActivity"))
                {
                    rdrActivityTarget.blnRecurringActivity = false;
                }
                else
                {
                    rdrActivityTarget.blnRecurringActivity = rdrActivitySource.blnRecurringActivity;
                }

                // A null duration becomes 0.0, so an unset duration and a real zero are stored
                // alike.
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

                // Unset dates get the shared default constant rather than DBNull, so the saved row
                // has a value in every date column.
                if (rdrActivitySource.IsNull("dtmActualEnd"))
                {
                    rdrActivityTarget.dtmActualEnd = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmActualEnd = rdrActivitySource.dtmActualEnd;
                }

                if (rdrActivitySource.IsNull("dtmActualStart"))
                {
                    rdrActivityTarget.dtmActualStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmActualStart = rdrActivitySource.dtmActualStart;
                }

                if (rdrActivitySource.IsNull("dtmCreatedOn"))
                {
                    rdrActivityTarget.dtmCreatedOn = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmCreatedOn = rdrActivitySource.dtmCreatedOn;
                }

                if (rdrActivitySource.IsNull("dtmDueDate"))
                {
                    rdrActivityTarget.dtmDueDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmDueDate = rdrActivitySource.dtmDueDate;
                }

                if (rdrActivitySource.IsNull("dtmModifiedOn"))
                {
                    rdrActivityTarget.dtmModifiedOn = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmModifiedOn = rdrActivitySource.dtmModifiedOn;
                }

                // Enum-valued integer columns default to 0 when the source holds null.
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

                // Foreign-key columns likewise default to 0 when the source holds null.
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

                // Null text becomes an empty string, so the saved description and subject are
                // never null.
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

                // The recurrence columns carried over here (recurring type, day of week, week in
                // month, day in month) are the ones SetPeriodValuesForNextActivity later reads to
                // compute the following period.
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

                // lngPayWM is the counter that the IncrementPayWM overloads advance later, so a
                // null here makes that counter start from 0.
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
                    rdrActivityTarget.dtmPayslipDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmPayslipDate = rdrActivitySource.dtmPayslipDate;
                }

                // strTaxYear is copied as given; unlike SaveOneOffActivity and
                // TransferValuesToNewDataTable, this copy does not recompute it from the payslip
                // date.
                if (rdrActivitySource.IsNull("strTaxYear"))
                {
                    rdrActivityTarget.strTaxYear = "";
                }
                else
                {
                    rdrActivityTarget.strTaxYear = rdrActivitySource.strTaxYear;
                }

            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes one company link row and then its activity, committing only when both deletes
        /// report success and rolling back otherwise. rlsBLLError is accepted but not written by
        /// this method, so the bool is the only failure signal.
        /// </summary>
        public bool DeleteActivityAndCompanyActivity(int intPKActivity, int intPKCompanyActivity, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsActivity objClsActivity = new clsActivity();
            clsCompanyActivity objClsCompActivity = new clsCompanyActivity();
            clsConnection objClsConnection = new clsConnection();
            string strConnection = "";
            SqlTransaction strTrans = null;

            try
            {
                objClsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnDB_Manager = new SqlConnection(strConnection);
                SqlCommand cmdDB_Manager = cnnDB_Manager.CreateCommand();
                cnnDB_Manager.Open();
                strTrans = cnnDB_Manager.BeginTransaction();
                cmdDB_Manager.Transaction = strTrans;

                // The link row, which holds the activity's key, is removed before the activity
                // itself; if it fails, the activity delete is not attempted.
                if (objClsCompActivity.DeleteCompanyActivityRow(intPKCompanyActivity))
                {
                    if (objClsActivity.DeleteActivityRow(intPKActivity))
                    {
                        strTrans.Commit();
                        blnReturn = true;
                    }
                    else
                    {
                        strTrans.Rollback();
                        blnReturn = false;
                    }
                }
                else
                {
                    strTrans.Rollback();
                    blnReturn = false;
                }

                cnnDB_Manager.Close();
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Deletes each row of the given view table as a company link plus activity pair, with its
        /// own opened connection and transaction per row, so one failing row does not undo rows
        /// already committed. A failure adds a Critical clsBLLMessage naming the row's due date and
        /// subject, and the loop continues. blnReturn is overwritten on every row, so the result
        /// reflects only the last row; earlier failures show up only in rlsBLLError. An empty table
        /// returns true.
        /// </summary>
        public bool DeleteActivitiesAndCompanyActivitiesInSequence(dstxActivities.vwActivitiesDataTable vdtActivity,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsActivity objClsActivity = new clsActivity();
            clsCompanyActivity objClsCompActivity = new clsCompanyActivity();
            clsConnection objClsConnection = new clsConnection();
            clsBLLMessage objClsMessage;
            string strConnection = "";
            SqlTransaction strTrans = null;

            try
            {
                objClsConnection.GetConnectionString(ref strConnection);

                // One SqlConnection object is reused: it is opened at the top and closed at the
                // bottom of each pass.
                SqlConnection cnnDB_Manager = new SqlConnection(strConnection);
                SqlCommand cmdDB_Manager = cnnDB_Manager.CreateCommand();

                foreach (dstxActivities.vwActivitiesRow r in vdtActivity.Rows)
                {
                    cnnDB_Manager.Open();
                    strTrans = cnnDB_Manager.BeginTransaction();
                    cmdDB_Manager.Transaction = strTrans;

                    // Each view row must carry both keys: lngPKCompanyActivity for the link row
                    // and lngPKActivity for the activity.
                    if (objClsCompActivity.DeleteCompanyActivityRow(r.lngPKCompanyActivity))
                    {
                        if (objClsActivity.DeleteActivityRow(r.lngPKActivity))
                        {
                            strTrans.Commit();
                            blnReturn = true;
                        }
                        else
                        {
                            strTrans.Rollback();
                            blnReturn = false;

                            // The message uses ToShortDateString, so the date format follows the
                            // current culture; MessageLocation holds the activity subject so the
                            // caller can tell rows apart.
                            objClsMessage = new clsBLLMessage();
                            objClsMessage.MessageTitle = "Delete Error";
                            objClsMessage.MessageDescription = "An error was encountered when deleting activity of "
                                + r.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
                            objClsMessage.MessageLocation = r.strSubject;
                            objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(objClsMessage);
                        }
                    }
                    else
                    {
                        strTrans.Rollback();
                        blnReturn = false;

                        objClsMessage = new clsBLLMessage();
                        objClsMessage.MessageTitle = "Delete Error";
                        objClsMessage.MessageDescription = "An error was encountered when deleting activity of "
                            + r.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
                        objClsMessage.MessageLocation = r.strSubject;
                        objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLError.Add(objClsMessage);
                    }
                    
                    // Closing on every pass is needed because Open at the top of the next pass
                    // throws on a connection that is already open.
                    cnnDB_Manager.Close();
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Section counterpart of DeleteActivityAndCompanyActivity: the tblSectionActivity link row
        /// goes first, then the activity, and the transaction commits only if both report success.
        /// </summary>
        public bool DeleteActivityAndSectionActivity(int intPKActivity, int intPKSectionActivity, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsActivity objClsActivity = new clsActivity();
            clsSectionActivity objClsSecActivity = new clsSectionActivity();
            clsConnection objClsConnection = new clsConnection();
            string strConnection = "";
            SqlTransaction strTrans = null;

            try
            {
                objClsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnDB_Manager = new SqlConnection(strConnection);
                SqlCommand cmdDB_Manager = cnnDB_Manager.CreateCommand();
                cnnDB_Manager.Open();
                strTrans = cnnDB_Manager.BeginTransaction();
                cmdDB_Manager.Transaction = strTrans;

                if (objClsSecActivity.DeleteSectionActivityRow(intPKSectionActivity))
                {
                    if (objClsActivity.DeleteActivityRow(intPKActivity))
                    {
                        strTrans.Commit();
                        blnReturn = true;
                    }
                    else
                    {
                        strTrans.Rollback();
                        blnReturn = false;
                    }
                }
                else
                {
                    strTrans.Rollback();
                    blnReturn = false;
                }

                cnnDB_Manager.Close();
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Section counterpart of the company sequence delete, using each view row's
        /// lngPKSectionActivity. Same per-row connection and transaction, same Critical message on
        /// failure, and the same rule that only the last row sets the return value.
        /// </summary>
        public bool DeleteActivitiesAndSectionActivitiesInSequence(dstxActivities.vwActivitiesDataTable vdtActivity,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsActivity objClsActivity = new clsActivity();
            clsSectionActivity objClsSecActivity = new clsSectionActivity();
            clsConnection objClsConnection = new clsConnection();
            clsBLLMessage objClsMessage;
            string strConnection = "";
            SqlTransaction strTrans = null;

            try
            {
                objClsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnDB_Manager = new SqlConnection(strConnection);
                SqlCommand cmdDB_Manager = cnnDB_Manager.CreateCommand();

                foreach (dstxActivities.vwActivitiesRow r in vdtActivity.Rows)
                {
                    cnnDB_Manager.Open();
                    strTrans = cnnDB_Manager.BeginTransaction();
                    cmdDB_Manager.Transaction = strTrans;

                    if (objClsSecActivity.DeleteSectionActivityRow(r.lngPKSectionActivity))
                    {
                        if (objClsActivity.DeleteActivityRow(r.lngPKActivity))
                        {
                            strTrans.Commit();
                            blnReturn = true;
                        }
                        else
                        {
                            strTrans.Rollback();
                            blnReturn = false;

                            objClsMessage = new clsBLLMessage();
                            objClsMessage.MessageTitle = "Delete Error";
                            objClsMessage.MessageDescription = "An error was encountered when deleting activity of " 
                                + r.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
                            objClsMessage.MessageLocation = r.strSubject;
                            objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(objClsMessage);
                        }
                    }
                    else
                    {
                        strTrans.Rollback();
                        blnReturn = false;

                        objClsMessage = new clsBLLMessage();
                        objClsMessage.MessageTitle = "Delete Error";
                        objClsMessage.MessageDescription = "An error was encountered when deleting activity of "
                            + r.dtmDueDate.ToShortDateString() + ". Action was rolled back.";
                        objClsMessage.MessageLocation = r.strSubject;
                        objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLError.Add(objClsMessage);
                    }

                    cnnDB_Manager.Close();
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Adjusts rdtmDueDate in place by the activity type's lngenmRescheduleAction.
        /// Relative-to-payslip mode treats the incoming date as a payslip date and puts the due
        /// date lngPositionRelativeToPayslipDate days from it, adding days for non-working days
        /// crossed. Previous-working-day mode moves a non-working date back; next-working-day mode
        /// moves it forward. Any other action value leaves the date as it is. Working-day tests
        /// come from DraleRix.Generic.clsDate. Returns true or rethrows, and vdrLUActivityType must
        /// not be null.
        /// </summary>
        public bool MoveDueDateIfFallsOnNonWorkingDay(ref DateTime rdtmDueDate, 
            dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, 
            dstActivity.tblActivityRow vdrActivity)
        {
            bool blnReturn = true;
            DraleRix.Generic.clsDate objClsDate = new DraleRix.Generic.clsDate();
            clsCompanyMonth objClsCompMonth = new clsCompanyMonth();
            clsCompanyWeek objClsCompWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objClsCompTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objClsCompFourWeek = new clsCompanyFourWeek();
            DateTime dtmPayslipDate = new DateTime();

            try
            {
                // In this mode the incoming date is the payslip date, not a due date;
                // UpdateActivitiesInSequence passes the shifted stored payslip date for exactly
                // this reason.
                if (vdrLUActivityType.lngenmRescheduleAction == (int)clsEnum.enmRescheduleActivityAction.RescheduleRelativeToPayslipDate)
                {
                    dtmPayslipDate = rdtmDueDate;

                    // A payslip date on a non-working day is first moved back to the previous
                    // working day, and the offset is then counted from that corrected date.
                    if (objClsDate.DateFallsOnWorkingDay(dtmPayslipDate) == false)
                    {
                        dtmPayslipDate = objClsDate.GetFirstWorkingDayBeforeDate(dtmPayslipDate);
                        // Adds the plain calendar offset, which the next step stretches for
                        // non-working days. A negative offset places the due date before the
                        // payslip date.
                        rdtmDueDate = dtmPayslipDate.AddDays(vdrLUActivityType.lngPositionRelativeToPayslipDate);
                    }
                    else
                    {
                        rdtmDueDate = dtmPayslipDate.AddDays(vdrLUActivityType.lngPositionRelativeToPayslipDate);
                    }

                    // A zero offset skips both stretches, so the due date stays equal to the
                    // corrected payslip date.
                    if (vdrLUActivityType.lngPositionRelativeToPayslipDate > 0)
                    {
                        // Forward offset: the due date moves later by the number of non-working
                        // days clsDate counts between the payslip date and the provisional due
                        // date. For example, if that count is 2, a provisional date 3 days after
                        // the payslip date ends up 5 days after it. The extended range is not
                        // counted again; the final check below only catches a landing on a
                        // non-working day.
                        rdtmDueDate = rdtmDueDate.AddDays(objClsDate.GetNumberOfNonWorkingDaysBetweenDates(dtmPayslipDate, rdtmDueDate));
                    }

                    else if (vdrLUActivityType.lngPositionRelativeToPayslipDate < 0)
                    {
                        // Backward offset: the count is taken from the provisional due date up to
                        // the payslip date and subtracted, pulling the due date earlier by the
                        // non-working days crossed.
                        rdtmDueDate = rdtmDueDate.AddDays((objClsDate.GetNumberOfNonWorkingDaysBetweenDates(rdtmDueDate, dtmPayslipDate) * -1));
                    }

                    // A final landing on a non-working day is resolved backwards in every case,
                    // even after a forward offset.
                    if (objClsDate.DateFallsOnWorkingDay(rdtmDueDate) == false)
                    {
                        rdtmDueDate = objClsDate.GetFirstWorkingDayBeforeDate(rdtmDueDate);
                    }
                }

                else if (vdrLUActivityType.lngenmRescheduleAction == (int)clsEnum.enmRescheduleActivityAction.ReschedulePreviousUnLessNonWorkDay)
                {
                    // Previous-working-day mode: a date that already falls on a working day is
                    // left unchanged.
                    if (objClsDate.DateFallsOnWorkingDay(rdtmDueDate) == false)
                    {
                        rdtmDueDate = objClsDate.GetFirstWorkingDayBeforeDate(rdtmDueDate);
                    }
                }

                else if (vdrLUActivityType.lngenmRescheduleAction == 
                    (int)clsEnum.enmRescheduleActivityAction.RescheduleNextUnLessNonWorkDay)
                {
                    // Next-working-day mode: only a non-working date moves, to the first working
                    // day after it.
                    if (objClsDate.DateFallsOnWorkingDay(rdtmDueDate) == false)
                    {
                        rdtmDueDate = objClsDate.GetFirstWorkingDayAfterDate(rdtmDueDate);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Saves one dated activity linked to a company. It loads every activity type, picks the
        /// one matching vdrActivity.lngFKLUActivityType, moves vdtmDueDate off non-working days by
        /// that type's rule, writes due date, payslip date and a tax year derived from the payslip
        /// date onto vdrActivity, and saves through SaveActivity. vdrActivity is changed in place,
        /// which the series builders rely on when they reuse one row. Messages from the save go to
        /// a local list that is not returned, so only the bool reports failure.
        /// </summary>
        public bool SaveOneOffActivity(DateTime vdtmDueDate, DateTime vdtmPayslipDate, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity)
        {
            bool blnReturn = true;
            DraleRix.Generic.clsDate objClsTaxYear = new DraleRix.Generic.clsDate();
            clsActivity objClsActivity = new clsActivity();
            dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new dstLUActivityType.tblLUActivityTypeDataTable();
            dstLUActivityType.tblLUActivityTypeRow drLUActivityType;
            List<clsBLLMessage> lsBLLError = new List<clsBLLMessage>();

            try
            {
                blnReturn = GetLUActivityTypeDataTable(ref dtLUActivityType);
                // FirstOrDefault yields null when no type matches; the reschedule call then reads
                // a property of null and throws, so the activity's type must exist in the lookup
                // table.
                drLUActivityType = dtLUActivityType.AsEnumerable().FirstOrDefault(a => a.lngPKLUActivityType == vdrActivity.lngFKLUActivityType);

                // A false from the type lookup skips the rescheduling and the save, and that false
                // is returned.
                if (blnReturn)
                {
                    // vdtmDueDate is a by-value parameter, so the ref only changes this method's
                    // copy, which the next line writes onto the row.
                    objClsActivity.MoveDueDateIfFallsOnNonWorkingDay(ref vdtmDueDate, drLUActivityType, vdrActivity);

                    vdrActivity.dtmDueDate = vdtmDueDate;
                    vdrActivity.dtmPayslipDate = vdtmPayslipDate;
                    // The tax year comes from the payslip date, not the due date, so a due date
                    // moved across a tax-year boundary keeps the payslip date's tax year.
                    vdrActivity.strTaxYear = objClsTaxYear.GetTaxYearFromDate(vdtmPayslipDate);

                    // The row's lngPKActivity decides insert or update inside SaveActivity; with
                    // the key at 0 or less every call inserts a new activity and a new company
                    // link.
                    blnReturn = objClsActivity.SaveActivity(vdrActivity, vdrCompanyActivity, ref lsBLLError);
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Section counterpart of SaveOneOffActivity: same type lookup, rescheduling and stamping
        /// of due date, payslip date and tax year, then the section overload of SaveActivity links
        /// a new activity to the section in vdrSectionActivity.
        /// </summary>
        public bool SaveOneOffActivity(DateTime vdtmDueDate, DateTime vdtmPayslipDate, dstActivity.tblActivityRow vdrActivity, dstSectionActivity.tblSectionActivityRow vdrSectionActivity)
        {
            bool blnReturn = true;
            DraleRix.Generic.clsDate objClsTaxYear = new DraleRix.Generic.clsDate();
            clsActivity objClsActivity = new clsActivity();
            dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new dstLUActivityType.tblLUActivityTypeDataTable();
            dstLUActivityType.tblLUActivityTypeRow drLUActivityType;
            List<clsBLLMessage> lsBLLError = new List<clsBLLMessage>();

            try
            {
                blnReturn = GetLUActivityTypeDataTable(ref dtLUActivityType);
                drLUActivityType = dtLUActivityType.AsEnumerable().FirstOrDefault(a => a.lngPKLUActivityType == vdrActivity.lngFKLUActivityType);

                if (blnReturn)
                {
                    objClsActivity.MoveDueDateIfFallsOnNonWorkingDay(ref vdtmDueDate, drLUActivityType, vdrActivity);

                    vdrActivity.dtmDueDate = vdtmDueDate;
                    vdrActivity.dtmPayslipDate = vdtmPayslipDate;
                    vdrActivity.strTaxYear = objClsTaxYear.GetTaxYearFromDate(vdtmPayslipDate);

                    blnReturn = objClsActivity.SaveActivity(vdrActivity, vdrSectionActivity, ref lsBLLError);
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtLUActivityType with the activity types returned by
        /// clsLUActivityType.GetLUActivityTypeRows. The SaveOneOffActivity overloads then search it
        /// in memory, so the table is read once per saved activity, which for a series means once
        /// per pass.
        /// </summary>
        private bool GetLUActivityTypeDataTable(ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType)
        {
            bool blnReturn = true;
            clsLUActivityType objClsLUActivType = new clsLUActivityType();

            try
            {
                blnReturn = objClsLUActivType.GetLUActivityTypeRows(ref rdtLUActivityType);
            }
            catch(SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch(Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Chooses the series builder from intPayFrequency, compared against
        /// clsEnum.enmPayFrequency values. Monthly, quarterly, half-yearly and yearly go to
        /// createMonthlyActivities with a step of 1, 3, 6 or 12 months; weekly, two-weekly and
        /// four-weekly go to createWeeklyActivities with 7, 14 or 28 days. Any other value creates
        /// nothing and returns true. Every builder reads lngFKCompany from the company link row
        /// even when a section row is given, so vdrCompanyActivity must not be null.
        /// </summary>
        public bool SaveActivityAndSubsequentActivities(DateTime dtmSeedDate, int intPayFrequency, 
            clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, dstActivity.tblActivityRow vdrActivity, 
            dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, 
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnReturn = true;

            switch (intPayFrequency)
            {
                // A step of 1 month gives 12 passes, because the month builders loop while their
                // month count is below 12.
                case (int)clsEnum.enmPayFrequency.Monthly:
                    blnReturn = createMonthlyActivities(dtmSeedDate, 1, vobjRecurringPeriodSelection, vdrActivity,
                        vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    break;

                // The DraleRix pay-frequency enum passed with the day step is used to look up the
                // frequency's description text and to choose the branch of IncrementPayWM.
                case (int)clsEnum.enmPayFrequency.Weekly:
                    blnReturn = createWeeklyActivities(dtmSeedDate, DraleRix.Payroll.Enums.PayFrequency.Weekly, 
                        7, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    break;

                case (int)clsEnum.enmPayFrequency.TwoWeekly:
                    blnReturn = createWeeklyActivities(dtmSeedDate, DraleRix.Payroll.Enums.PayFrequency.TwoWeekly,
                        14, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    break;

                case (int)clsEnum.enmPayFrequency.FourWeekly:
                    blnReturn = createWeeklyActivities(dtmSeedDate, DraleRix.Payroll.Enums.PayFrequency.FourWeekly,
                        28, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    break;

                // A 3-month step gives 4 passes, at months 0, 3, 6 and 9 from the seed.
                case (int)clsEnum.enmPayFrequency.Quarterly:
                    blnReturn = createMonthlyActivities(dtmSeedDate, 3, vobjRecurringPeriodSelection, vdrActivity,
                        vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    break;

                case (int)clsEnum.enmPayFrequency.HalfYearly:
                    // A 6-month step gives 2 passes, at months 0 and 6.
                    blnReturn = createMonthlyActivities(dtmSeedDate, 6, vobjRecurringPeriodSelection, vdrActivity,
                        vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    break;

                case (int)clsEnum.enmPayFrequency.Yearly:
                    // A 12-month step gives a single pass, so only one activity is created.
                    blnReturn = createMonthlyActivities(dtmSeedDate, 12, vobjRecurringPeriodSelection, vdrActivity,
                        vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    break;
            }

            return blnReturn;
        }

        /// <summary>
        /// Creates a year of week-based activities. The frequency enum becomes a description
        /// string, the company's payslip date for the seed row's lngPayWM is looked up, and each
        /// pass then saves one activity with the current period start as due date. After each save
        /// the period start and payslip date move by intDays and the counter by intDays / 7.
        /// vdrActivity is reused and rewritten on every pass. The result of each save is not
        /// checked, so the loop runs to its full count unless an exception ends it.
        /// </summary>
        private bool createWeeklyActivities(DateTime dtmSeedDate, 
            DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, int intDays, 
            dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity,
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnReturn = true;
            // The total starts at one step and the loop runs while it is below 365: 7-day steps
            // give 52 passes (7 up to 364), 14-day steps give 26 and 28-day steps give 13.
            int intIncrement = intDays;
            int intPayWM = vdrActivity.lngPayWM;
            DateTime dtmStartofPeriod = dtmSeedDate;
            string strPayFrequency = "";
            DateTime dtmPayslipDate = dtmSeedDate;
            DateTime dtmPayslipDateForYear;
            clsPay objClsPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objClsPayFrequency = new DraleRix.Payroll.clsPayFrequency();

            try
            {
                blnReturn = objClsPayFrequency.GetPayFrequencyDescriptionFromEnum(venmPayFrequency, ref strPayFrequency);
                
                if (blnReturn)
                {
                    // dtmPayslipDate starts as the seed date, and the lookup can replace it by ref
                    // with the payslip date for period intPayWM of the company in
                    // vdrCompanyActivity.
                    blnReturn = objClsPay.GetPayslipDateFromPayPeriod(strPayFrequency, intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate);
                    
                    while (intIncrement < 365)
                    {
                        // Set before the save, and SaveOneOffActivity writes the same payslip date
                        // onto the row again.
                        vdrActivity.dtmPayslipDate = dtmPayslipDate;

                        // A null section row means a company series; otherwise every activity in
                        // the series is linked to the section.
                        if (vdrSectionActivity == null)
                        {
                            SaveOneOffActivity(dtmStartofPeriod, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
                        } 
                        else
                        {
                            SaveOneOffActivity(dtmStartofPeriod, dtmPayslipDate, vdrActivity, vdrSectionActivity);
                        }
                        
                        intIncrement = intIncrement + intDays;
                        dtmStartofPeriod = dtmStartofPeriod.AddDays(intDays);
                        dtmPayslipDate = dtmPayslipDate.AddDays(intDays);
                        // intDays / 7 turns the day step into a counter step of 1, 2 or 4. The
                        // counter is advanced after the payslip date has moved, because
                        // IncrementPayWM tests that date once the counter reaches 52.
                        intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, venmPayFrequency, (intDays / 7));
                        vdrActivity.lngPayWM = intPayWM;
                    }
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Dispatches a month-based series by the first selection flag that is set, in this order:
        /// aligned with payslip date, last day of month, specific day of month, specific week and
        /// day in month. If no flag is set nothing is saved and false is returned.
        /// intMonthlyIncrement is passed on unchanged.
        /// </summary>
        private bool createMonthlyActivities(DateTime dtmSeedDate, int intMonthlyIncrement, clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection,
            dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, dstSectionActivity.tblSectionActivityRow vdrSectionActivity, 
            ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnReturn = true;
            DateTime dtmSeedYear = dtmSeedDate;

            try
            {
                if (vobjRecurringPeriodSelection.blnAlignedWithPayslipDate)
                {
                    blnReturn = createActivitiesLinkedToMonthlyPayslipDate(dtmSeedDate, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
                }
                else if (vobjRecurringPeriodSelection.blnLastDayOfMonth)
                {
                    blnReturn = createActivitiesOnLastDayOfMonth(dtmSeedDate, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
                }
                else if (vobjRecurringPeriodSelection.blnSpecificDayOfMonth)
                {
                    blnReturn = createActivitiesOnSpecifiedDayOfMonth(dtmSeedDate, vobjRecurringPeriodSelection.intDayNumberOfMonth, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
                }
                else if (vobjRecurringPeriodSelection.blnSpecificDayOfWeekInMonth)
                {
                    blnReturn = createActivitiesOnSpecifiedWeekAndDayInMonth(dtmSeedDate, vobjRecurringPeriodSelection.enmWeekOfMonth, vobjRecurringPeriodSelection.enmDayOfWeekInMonth, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages, vdrSectionActivity);
                }
                else
                {
                    // No recognised monthly pattern in the selection: nothing is created and the
                    // caller receives false.
                    blnReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Creates one activity per step over 12 months, each due on the company's payslip date for
        /// its period. Each pass asks clsPay for the monthly payslip date of period intPayWM, using
        /// the current seed as reference date, makes that both the due-date seed and the payslip
        /// date, saves, then moves both dates on by the step and advances the counter. A null
        /// section row links each activity to the company instead.
        /// </summary>
        private bool createActivitiesLinkedToMonthlyPayslipDate(DateTime vdtmSeedDate, int vintMonthlyIncrement, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity,
            ref List<clsBLLMessage> lsBLLMessages, dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
        {
            bool blnReturn = true;
            int intSeedMonth = vdtmSeedDate.Month;
            DateTime dtmSeedDate = vdtmSeedDate;
            int intIncrement = 0;
            int intPayWM = vdrActivity.lngPayWM;
            DraleRix.Generic.clsDate objClsTaxYear = new DraleRix.Generic.clsDate();
            clsActivity objClsActivity = new clsActivity();
            DateTime dtmPayslipDateForYear = vdtmSeedDate;
            clsPay objClsPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objClsPayFrequency = new DraleRix.Payroll.clsPayFrequency();

            try
            {
                // intIncrement counts months from the seed; with a step of 3 it takes 0, 3, 6 and
                // 9 and stops at 12, so four activities are made.
                while (intIncrement < 12)
                {
                    // This bool is overwritten on the next pass; lookup messages accumulate in
                    // lsBLLMessages across passes.
                    blnReturn = objClsPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmSeedDate, "Monthly", intPayWM, 
                        vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateForYear, ref lsBLLMessages);

                    vdrActivity.dtmPayslipDate = dtmPayslipDateForYear;
                    // The due date starts from the payslip date, and SaveOneOffActivity then
                    // applies the activity type's reschedule rule to it.
                    dtmSeedDate = dtmPayslipDateForYear;

                    if (vdrSectionActivity == null)
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrCompanyActivity);
                    } 
                    else
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrSectionActivity);
                    }

                    // The advanced seed is the reference date for the next payslip lookup; the
                    // advanced payslip date is the date handed to IncrementPayWM.
                    dtmSeedDate = dtmSeedDate.AddMonths(vintMonthlyIncrement);
                    dtmPayslipDateForYear = dtmPayslipDateForYear.AddMonths(vintMonthlyIncrement);
                    intIncrement = intIncrement + vintMonthlyIncrement;
                    // Monthly counter wrap: with a step of 3 and a counter of 11, the next counter
                    // is 14 minus 12, that is 2.
                    intPayWM = IncrementPayWM(intPayWM, dtmPayslipDateForYear, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);
                    vdrActivity.lngPayWM = intPayWM;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Creates one activity per step over 12 months, due on a date from
        /// GetDateOfLastDayOfTheMonth in each month, each carrying the company's monthly payslip
        /// date for the matching period. The payslip lookup runs once before the loop to set the
        /// reference date, then once per pass using the previous result as reference.
        /// </summary>
        private bool createActivitiesOnLastDayOfMonth(DateTime vdtmSeedDate, int vintMonthlyIncrement, 
            dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity,
            ref List<clsBLLMessage> lsBLLMessages, dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
        {
            bool blnReturn = true;
            int intSeedMonth = vdtmSeedDate.Month;
            int intPayWM = vdrActivity.lngPayWM;
            DateTime dtmSeedDate = vdtmSeedDate;
            int intIncrement = 0;
            DraleRix.Generic.clsDate objClsDate = new DraleRix.Generic.clsDate();
            DateTime dtmPayslipDateForYear = vdtmSeedDate;
            clsPay objClsPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objClsPayFrequency = new DraleRix.Payroll.clsPayFrequency();

            try
            {
                blnReturn = objClsPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmSeedDate, "Monthly", intPayWM,                         
                        vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateForYear, ref lsBLLMessages);

                while (intIncrement < 12)
                {
                    // The snap runs before every save, not once, because AddMonths clips the day:
                    // 31 January plus one month is 28 or 29 February, and that plus one month is
                    // only 28 March.
                    dtmSeedDate = objClsDate.GetDateOfLastDayOfTheMonth(dtmSeedDate);
                    // The reference date here is the previous payslip date, advanced by the step
                    // at the end of each pass; the result overwrites it by ref.
                    blnReturn = objClsPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDateForYear, "Monthly", intPayWM,
                        vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateForYear, ref lsBLLMessages);

                    vdrActivity.dtmPayslipDate = dtmPayslipDateForYear;

                    if (vdrSectionActivity == null)
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrCompanyActivity);
                    } 
                    else
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrSectionActivity);
                    }

                    dtmSeedDate = dtmSeedDate.AddMonths(vintMonthlyIncrement);
                    dtmPayslipDateForYear = dtmPayslipDateForYear.AddMonths(vintMonthlyIncrement);
                    intIncrement = intIncrement + vintMonthlyIncrement;
                    intPayWM = IncrementPayWM(intPayWM, dtmPayslipDateForYear, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);
                    vdrActivity.lngPayWM = intPayWM;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Creates one activity per step over 12 months on day vintDayOfMonth of each month, with
        /// payslip dates found as in createActivitiesOnLastDayOfMonth: one lookup before the loop,
        /// then one per pass starting from the previous payslip date.
        /// </summary>
        private bool createActivitiesOnSpecifiedDayOfMonth(DateTime vdtmSeedDate, int vintDayOfMonth, int vintMonthlyIncrement, 
            dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity,
            ref List<clsBLLMessage> lsBLLMessages, dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
        {
            bool blnReturn = true;
            int intSeedMonth = vdtmSeedDate.Month;
            DateTime dtmSeedDate = vdtmSeedDate;
            int intIncrement = 0;
            int intPayWM = vdrActivity.lngPayWM;
            DraleRix.Generic.clsDate objClsDate = new DraleRix.Generic.clsDate();
            DateTime dtmPayslipDateForYear = vdtmSeedDate;
            clsPay objClsPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objClsPayFrequency = new DraleRix.Payroll.clsPayFrequency();

            try
            {
                blnReturn = objClsPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmSeedDate, "Monthly", intPayWM,
                        vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateForYear, ref lsBLLMessages);

                while (intIncrement < 12)
                {
                    // AddMonths at the end of each pass only chooses the next month; the requested
                    // day number is reapplied here on every pass rather than carried in the date.
                    dtmSeedDate = objClsDate.GetDateOfSpecifiedDayInMonth(dtmSeedDate, vintDayOfMonth);
                    blnReturn = objClsPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDateForYear, "Monthly", intPayWM,
                        vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateForYear, ref lsBLLMessages);

                    vdrActivity.dtmPayslipDate = dtmPayslipDateForYear;

                    if (vdrSectionActivity == null)
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrCompanyActivity);
                    } 
                    else
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrSectionActivity);
                    }
                    
                    dtmSeedDate = dtmSeedDate.AddMonths(vintMonthlyIncrement);
                    dtmPayslipDateForYear = dtmPayslipDateForYear.AddMonths(vintMonthlyIncrement);
                    intIncrement = intIncrement + vintMonthlyIncrement;
                    intPayWM = IncrementPayWM(intPayWM, dtmPayslipDateForYear, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);
                    vdrActivity.lngPayWM = intPayWM;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Creates one activity per step over 12 months on a given weekday of a given week in each
        /// month. Payslip dates are found as in the other month builders, except that the payslip
        /// reference date is not advanced by AddMonths inside the loop: each lookup starts from the
        /// last returned payslip date with the advanced counter.
        /// </summary>
        private bool createActivitiesOnSpecifiedWeekAndDayInMonth(DateTime vdtmSeedDate, 
            WeekInMonth venmWeekInMonth, DraleRix.Payroll.Calendar.Enums.DayOfWeek venmDayOfTheWeek, int vintMonthlyIncrement,
            dstActivity.tblActivityRow vdrActivity, 
            dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages,
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
        {
            bool blnReturn = true;
            int intSeedMonth = vdtmSeedDate.Month;
            DateTime dtmSeedDate = vdtmSeedDate;
            int intIncrement = 0;
            int intPayWM = vdrActivity.lngPayWM;
            DraleRix.Generic.clsDate objClsDate = new DraleRix.Generic.clsDate();
            DateTime dtmPayslipDateForYear = vdtmSeedDate;
            clsPay objClsPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objClsPayFrequency = new DraleRix.Payroll.clsPayFrequency();

            try
            {
                blnReturn = objClsPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmSeedDate, "Monthly", intPayWM,
                        vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateForYear, ref lsBLLMessages);

                while (intIncrement < 12)
                {
                    // The week and weekday are applied to whatever month the seed is in; the seed
                    // then moves on by the step, so the weekday is worked out afresh in each month
                    // and the day number changes from month to month.
                    dtmSeedDate = objClsDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(venmWeekInMonth, venmDayOfTheWeek, dtmSeedDate);
                    blnReturn = objClsPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDateForYear, "Monthly", intPayWM,
                        vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateForYear, ref lsBLLMessages);

                    vdrActivity.dtmPayslipDate = dtmPayslipDateForYear;

                    if (vdrSectionActivity == null)
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrCompanyActivity);
                    } 
                    else
                    {
                        SaveOneOffActivity(dtmSeedDate, dtmPayslipDateForYear, vdrActivity, vdrSectionActivity);
                    }
                    
                    dtmSeedDate = dtmSeedDate.AddMonths(vintMonthlyIncrement);
                    intIncrement = intIncrement + vintMonthlyIncrement;
                    // The counter is advanced with the payslip date exactly as returned by the
                    // last lookup.
                    intPayWM = IncrementPayWM(intPayWM, dtmPayslipDateForYear, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);
                    vdrActivity.lngPayWM = intPayWM;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Advances the period counter by vintIncrement for the given frequency and returns the new
        /// value. Monthly counters wrap after 12 by subtracting 12. Weekly, two-weekly and
        /// four-weekly counters grow freely below 52; at 52 or more they restart at vintIncrement
        /// only if vdtmDate is on or after one year past clsConstTaxYear.dtmTaxYearStart, and keep
        /// growing otherwise. Any other frequency returns the counter unchanged.
        /// </summary>
        private int IncrementPayWM(int vintPayWM, DateTime vdtmDate, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, int vintIncrement)
        {
            int intReturn = vintPayWM;

            switch (venmPayFrequency)
            {
                case DraleRix.Payroll.Enums.PayFrequency.TwoWeekly:
                    // Below 52 the counter just grows: 50 plus 2 gives 52, and the next call then
                    // tests the date.
                    if (intReturn < 52)
                    {
                        intReturn += vintIncrement;
                    } 
                    else
                    {
                        // Restart test: with a counter of 52 and a date on or after the year
                        // following dtmTaxYearStart, the result is vintIncrement, which is 2 when
                        // called from createWeeklyActivities.
                        if (vdtmDate >= (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1)))
                        {
                            intReturn = vintIncrement;
                        } 
                        else
                        {
                            intReturn += vintIncrement;
                        }
                    }
                    
                    break;

                // Four-weekly uses the same 52 threshold and the same date test as the other
                // week-based cases.
                case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                    if (intReturn < 52)
                    {
                        intReturn += vintIncrement;
                    } 
                    else
                    {
                        if (vdtmDate >= (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1)))
                        {
                            intReturn = vintIncrement;
                        } 
                        else
                        {
                            intReturn += vintIncrement;
                        }
                    }
                    break;

                case DraleRix.Payroll.Enums.PayFrequency.Monthly:
                    // Monthly wrap examples: 10 plus 1 gives 11; 12 plus 1 gives 1; 11 plus 6
                    // gives 5; a step of 12 from 12 gives 12 again.
                    if ((intReturn + vintIncrement) <= 12)
                    {
                        intReturn += vintIncrement;
                    } 
                    else
                    {
                        intReturn = intReturn + vintIncrement - 12;
                    }
                    break;

                // Weekly case: the same rule as two-weekly, reached from createWeeklyActivities
                // with a step of 1.
                case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                    if (intReturn < 52)
                    {
                        intReturn += vintIncrement;
                    } 
                    else
                    {
                        if (vdtmDate >= (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1)))
                        {
                            intReturn = vintIncrement;
                        } 
                        else
                        {
                            intReturn += vintIncrement;
                        }
                    }
                    break;
            }

            return intReturn;
        }

        /// <summary>
        /// Second counter rule, used by SetPeriodValuesForNextActivity, reading the counter and
        /// payslip date from row 0. For the three week-based descriptions the counter restarts at
        /// vintIncrement when the sum would pass 52 and the payslip date is on or after 6 April of
        /// its own year; otherwise it grows. For any other description it restarts at vintIncrement
        /// when the sum would pass 12, so 11 plus 3 gives 3 here, where the other overload gives 2.
        /// The table must have a row 0.
        /// </summary>
        private int IncrementPayWM(dstActivity.tblActivityDataTable vdtActivity, string vstrPayFrequency, int vintIncrement)
        {
            int intReturn = 1;
            DateTime dtmAprilSixth;

            try
            {
                // Callers move dtmPayslipDate forward before calling, so this test uses the new
                // payslip date and its year.
                dtmAprilSixth = new DateTime(vdtActivity[0].dtmPayslipDate.Year, 4, 6);
                intReturn = vdtActivity[0].lngPayWM;

                // The frequency is matched by description text; any text other than these three
                // goes to the month-based branch.
                if (vstrPayFrequency == "Weekly" || vstrPayFrequency == "2-weekly" || vstrPayFrequency == "4-weekly") 
                {
                    // Example: counter 52, step 1 and new payslip date 12 April give 1; the same
                    // sum with a payslip date of 30 March gives 53.
                    if ((vdtActivity[0].lngPayWM + vintIncrement) > 52 && vdtActivity[0].dtmPayslipDate >= dtmAprilSixth)
                    {
                        intReturn = vintIncrement;
                    } 
                    else
                    {
                        intReturn = intReturn + vintIncrement;
                    }
                } 
                else
                {
                    if ((vdtActivity[0].lngPayWM + vintIncrement) > 12)
                    {
                        intReturn = vintIncrement;
                    } 
                    else
                    {
                        intReturn = intReturn + vintIncrement;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return intReturn;
        }

        /// <summary>
        /// Builds, without saving, the next activity of a sequence for a company and activity type.
        /// It loads the latest stored activity, advances its dates and counter in that loaded table
        /// through SetPeriodValuesForNextActivity, and copies the result into a new table as one
        /// row with key 0 and reset progress fields. The latest activity must exist, or the row-0
        /// access in the later steps throws. Nothing is written to the database here.
        /// </summary>
        public dstActivity.tblActivityDataTable GetNextActivity(int vintLUActivityType, int vintPKCompany)
        {
            clsActivity objClsActivity = new clsActivity();
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            DraleRix.Generic.clsDate objClsDate = new DraleRix.Generic.clsDate();
            dstActivity.tblActivityDataTable dtNewActivityValues = new dstActivity.tblActivityDataTable();

            try
            {
                // The bool result is not used; an empty result shows up only when row 0 is read in
                // the next step.
                objClsActivity.GetLatestActivityByCompanyAndActivityType(ref dtActivity, vintPKCompany, vintLUActivityType);
                SetPeriodValuesForNextActivity(ref dtActivity, vintPKCompany);
                TransferValuesToNewDataTable(dtActivity, ref dtNewActivityValues);
            }
            catch (SqlException sex)
            {
                throw sex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dtNewActivityValues;
        }

        /// <summary>
        /// Moves row 0 of vdtActivity to its next period by its recurring type and pay frequency
        /// description. Payslip-aligned activities shift due and payslip dates by 7, 14 or 28 days
        /// and throw for any other frequency. Last-day, specific-day and specific-week activities
        /// move the due date by the frequency's month step and set the payslip date from the
        /// company's monthly payslip setting. Any other recurring type sets the payslip date and
        /// copies it into the due date. Each branch advances the counter after the dates.
        /// </summary>
        private bool SetPeriodValuesForNextActivity(ref dstActivity.tblActivityDataTable vdtActivity, int vintPKCompany)
        {
            bool blnReturn = true;

            int intIncrement = 1;
            string strPayFrequency = "";
            clsLUPayFrequency objClsLUPayFrequency = new clsLUPayFrequency();
            DraleRix.Generic.clsDate objClsDate = new DraleRix.Generic.clsDate();

            try
            {
                // Step from the frequency: 1 for monthly and weekly, and 2, 4, 3, 6 or 12 for the
                // others. The week-based branches below add days directly and use the step only as
                // the counter step.
                intIncrement = GetPayFrequencyIncrement(vdtActivity);
                // Description text such as Weekly, 2-weekly or 4-weekly selects the day-based
                // branches below; any other text takes the month-based routes.
                blnReturn = objClsLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vdtActivity[0].lngFKLUPayFrequency);

                // Aligned with payslip date: due date and payslip date move by the same number of
                // days, so the gap between them is kept.
                if (vdtActivity[0].lngenmRecurringType == (int)RecurringType.AlignedWithPayslipDate)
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
                        // Payslip-aligned activities are only advanced for the three week-based
                        // frequencies; a month-based description ends here with an exception.
                        throw new Exception("Pay Frequency Not Present in Activity!");
                    }
                }

                else if (vdtActivity[0].lngenmRecurringType == (int)RecurringType.LastWorkingDayInMonth)
                {
                    // AddMonths runs first and GetDateOfLastDayOfTheMonth is applied to its
                    // result, so with a step of 3 the month three ahead of the current due date
                    // decides the new date.
                    vdtActivity[0].dtmDueDate = objClsDate.GetDateOfLastDayOfTheMonth(vdtActivity[0].dtmDueDate.AddMonths(intIncrement));
                    // The payslip date is moved by the same month step from its own current value
                    // using the company's setting; it is not derived from the new due date.
                    blnReturn = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
                    // The counter is advanced after the payslip date has moved, so a week-based
                    // description is tested against the new payslip date.
                    vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
                }

                else if (vdtActivity[0].lngenmRecurringType == (int)RecurringType.SpecificDayInMonth)
                {
                    // Rebuilds the first of the due date's month, so the stored day number need
                    // not exist in that month; for example, day 31 with an April due date.
                    DateTime dtmNextMonth = new DateTime(vdtActivity[0].dtmDueDate.Year, vdtActivity[0].dtmDueDate.Month, 1);

                    // The stored day number is passed so the target month gets the intended day,
                    // not one clipped by AddMonths.
                    vdtActivity[0].dtmDueDate = objClsDate.GetDateOfSpecifiedDayInMonth(dtmNextMonth.AddMonths(intIncrement), vdtActivity[0].lngDayInMonth);
                    // Same payslip rule as the last-day branch, driven by the company setting
                    // rather than by the new due date.
                    blnReturn = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
                    vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
                }

                else if (vdtActivity[0].lngenmRecurringType == (int)RecurringType.SpecificWeekInMonth)
                {
                    DraleRix.Payroll.Calendar.EnumConversion.clsEnumConversion objEnumConvert = new DraleRix.Payroll.Calendar.EnumConversion.clsEnumConversion();
                    DraleRix.Payroll.Calendar.Enums.DayOfWeek enmDay = new DraleRix.Payroll.Calendar.Enums.DayOfWeek();
                    WeekInMonth enmWeek = new WeekInMonth();

                    // The stored integers for weekday and week position are converted into the
                    // calendar enums that GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth takes.
                    objEnumConvert.GetDayOfTheWeekEnumFromInt(vdtActivity[0].lngenmDayOfWeek, ref enmDay);
                    objEnumConvert.GetWeekPositionInMonthEnumFromInt(vdtActivity[0].lngenmWeekInMonth, ref enmWeek);

                    // The month step is added first and the week and weekday rule then picks the
                    // date within that month.
                    vdtActivity[0].dtmDueDate = objClsDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(enmWeek, enmDay, vdtActivity[0].dtmDueDate.AddMonths(intIncrement));
                    blnReturn = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
                    vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
                }

                else
                {
                    // Other recurring types with a week-based frequency: the payslip date moves by
                    // whole weeks and the due date is set equal to it.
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
                        // Other recurring types with a month-based frequency: the company's
                        // monthly payslip setting gives the new payslip date, and the due date
                        // follows it exactly.
                        blnReturn = SetPayslipDateBasedOnDueDate(ref vdtActivity, intIncrement, vintPKCompany);
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intIncrement);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            // The method returns true on every path that does not throw, so failures surface only
            // as exceptions.
            return true;
        }

        /// <summary>
        /// Maps the row's pay frequency key to a step: 2 for two-weekly, 4 for four-weekly, 12 for
        /// yearly, 6 for half-yearly, 3 for quarterly and 1 for monthly and weekly. A frequency
        /// outside these cases keeps the initial 1. If the key cannot be mapped to an enum, an
        /// exception is thrown instead of returning a default.
        /// </summary>
        private int GetPayFrequencyIncrement(dstActivity.tblActivityDataTable vdtActivity)
        {
            bool blnReturn = true;
            DraleRix.Payroll.Enums.PayFrequency enmPayFrequency =
                new DraleRix.Payroll.Enums.PayFrequency();
            clsLUPayFrequency objClsLUPayFrequency = new clsLUPayFrequency();
            int intIncrement = 1;

            try
            {
                blnReturn = objClsLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vdtActivity[0].lngFKLUPayFrequency);

                if (blnReturn)
                {
                    switch (enmPayFrequency)
                    {
                        case DraleRix.Payroll.Enums.PayFrequency.TwoWeekly:
                            intIncrement = 2;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                            intIncrement = 4;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Yearly:
                            intIncrement = 12;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.HalfYearly:
                            intIncrement = 6;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Monthly:
                            intIncrement = 1;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Quarterly:
                            intIncrement = 3;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                            intIncrement = 1;
                            break;
                    }
                }
                else
                {
                    throw new Exception("Error returning pay frequency enumeration to derive increment value.");
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return intIncrement;
        }

        /// <summary>
        /// Sets row 0's payslip date for the next step from the company's monthly payslip setting:
        /// 0 uses GetDateOfLastDayOfTheMonth, 1 uses the company's lngDayOfMonth, and 2 uses the
        /// company's week-in-month and weekday. Each starts from the current payslip date plus
        /// vintIncrement months. Any other setting leaves the payslip date unchanged. The due date
        /// is not read here.
        /// </summary>
        private bool SetPayslipDateBasedOnDueDate(ref dstActivity.tblActivityDataTable vdtActivity, int vintIncrement, int vintPKCompany)
        {
            bool blnReturn = true;
            clsCompany objClsComp = new clsCompany();
            dstCompany.tblCompanyDataTable dtComp = new dstCompany.tblCompanyDataTable();
            DraleRix.Generic.clsDate objClsDate = new DraleRix.Generic.clsDate();
            DraleRix.Payroll.Calendar.EnumConversion.clsEnumConversion objClsEnumConv = new DraleRix.Payroll.Calendar.EnumConversion.clsEnumConversion();

            try
            {
                // The company row must exist; if the lookup returns false, the payslip date is
                // left as it was and false is returned.
                blnReturn = objClsComp.GetCompanyRow(vintPKCompany, ref dtComp);

                if (blnReturn)
                {
                    DraleRix.Payroll.Calendar.Enums.DayOfWeek enmDayOfWeek = new DraleRix.Payroll.Calendar.Enums.DayOfWeek();
                    DraleRix.Payroll.Calendar.Enums.WeekInMonth enmWeekInMonth = new DraleRix.Payroll.Calendar.Enums.WeekInMonth();

                    // Both enums are converted whatever the setting; the second conversion's
                    // result overwrites the first in blnReturn.
                    blnReturn = objClsEnumConv.GetDayOfTheWeekEnumFromInt(dtComp[0].lngenmDayOfWeek, ref enmDayOfWeek);
                    blnReturn = objClsEnumConv.GetWeekPositionInMonthEnumFromInt(dtComp[0].lngenmWeekInMonth, ref enmWeekInMonth);

                    switch (dtComp[0].lngenmMonthlyPayslipDateSetting)
                    {
                        case 1:
                            // Example: payslip date 25 March, step 1 and company day 28 give the
                            // April date that GetDateOfSpecifiedDayInMonth returns for day 28.
                            vdtActivity[0].dtmPayslipDate = objClsDate.GetDateOfSpecifiedDayInMonth(vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement), dtComp[0].lngDayOfMonth);
                            break;

                        case 2:
                            vdtActivity[0].dtmPayslipDate = objClsDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(enmWeekInMonth, enmDayOfWeek, vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement));
                            break;

                        case 0:
                            vdtActivity[0].dtmPayslipDate = objClsDate.GetDateOfLastDayOfTheMonth(vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement));
                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Copies row 0 of the advanced table into a new row on rdtActivityNewValues as an unsaved
        /// next activity: key 0 so a later save inserts, actual duration 0.0, actual start and end
        /// set to a fixed date, created and modified times set to now, progress NotStarted and
        /// state Open. Scheduling, owner, assignee and text columns are carried over, and the tax
        /// year is recomputed from the new payslip date.
        /// </summary>
        private void TransferValuesToNewDataTable(dstActivity.tblActivityDataTable vdtActivity, ref dstActivity.tblActivityDataTable rdtActivityNewValues)
        {
            DraleRix.Generic.clsDate objClsTaxYear = new DraleRix.Generic.clsDate();
            dstActivity.tblActivityRow drActivity = (dstActivity.tblActivityRow)rdtActivityNewValues.NewRow();

            //Transfer data to new data table from original data table here...
            drActivity.blnRecurringActivity = vdtActivity[0].blnRecurringActivity;
            drActivity.dblActualDuration = 0.0;
            drActivity.dblEstimatedDuration = vdtActivity[0].dblEstimatedDuration;
            // The literal has day and month both equal to 1, so day-first and month-first cultures
            // parse it to the same date.
            drActivity.dtmActualEnd = Convert.ToDateTime("01/01/1800");
            drActivity.dtmActualStart = Convert.ToDateTime("01/01/1800");
            drActivity.dtmCreatedOn = DateTime.Now;
            drActivity.dtmDueDate = vdtActivity[0].dtmDueDate;
            drActivity.dtmModifiedOn = DateTime.Now;
            drActivity.lngenmAction = vdtActivity[0].lngenmAction;
            drActivity.lngenmProgress = (int)clsEnum.enmActivityProgress.NotStarted;
            drActivity.lngenmRecurringType = vdtActivity[0].lngenmRecurringType;
            drActivity.lngenmState = (int)clsEnum.enmActivityState.Open;
            drActivity.lngFKAssignedTo = vdtActivity[0].lngFKAssignedTo;
            drActivity.lngFKCreatedBy = vdtActivity[0].lngFKCreatedBy;
            drActivity.lngFKLUActivityGroup = vdtActivity[0].lngFKLUActivityGroup;
            drActivity.lngFKLUActivityType = vdtActivity[0].lngFKLUActivityType;
            drActivity.lngFKLUPayFrequency = vdtActivity[0].lngFKLUPayFrequency;
            drActivity.lngFKOwner = vdtActivity[0].lngFKOwner;
            // Key 0 makes SaveActivity and SaveRow take their insert path when this row is later
            // saved.
            drActivity.lngPKActivity = 0;
            drActivity.strDescription = vdtActivity[0].strDescription;
            drActivity.strSubject = vdtActivity[0].strSubject;
            drActivity.lngenmRecurringType = vdtActivity[0].lngenmRecurringType;
            drActivity.lngenmDayOfWeek = vdtActivity[0].lngenmDayOfWeek;
            drActivity.lngenmWeekInMonth = vdtActivity[0].lngenmWeekInMonth;
            drActivity.lngDayInMonth = vdtActivity[0].lngDayInMonth;
            drActivity.lngPayWM = vdtActivity[0].lngPayWM;
            drActivity.dtmPayslipDate = vdtActivity[0].dtmPayslipDate;
            // Recomputed because the advance may have carried the payslip date into another tax
            // year.
            drActivity.strTaxYear = objClsTaxYear.GetTaxYearFromDate(vdtActivity[0].dtmPayslipDate);
            // The row is added, so callers read the next activity as row 0 of the returned table.
            rdtActivityNewValues.Rows.Add(drActivity);
        }
        
        //Recurring Activity Pagination
        public bool SaveActivityRecord(clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, DateTime vdtmDueDateSeed,
            dstActivity.tblActivityRow vdrActivity, bool vblnRecurringActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity = null,
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity = null)
        {
            // Saves either one activity or a series. With vblnRecurringActivity true and no
            // selection, one activity is saved and its payslip date comes from the row's own pay
            // frequency and lngPayWM; with a selection, SaveActivityAndSubsequentActivities builds
            // the series. With vblnRecurringActivity false, one activity is saved using the
            // selection's strPayFrequency and intPKCompany, so the selection must not be null
            // then. In the single-save paths a non-null section row takes precedence over the
            // company row.
            bool blnReturn = true;
            DateTime dtmPayslipDate = new DateTime();
            clsPay objClsPay = new clsPay();
            List<clsBLLMessage> lsBLLMessages = new List<clsBLLMessage>();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            // A detached company row that GetFirstCompanyInSectionByCompanyName fills by ref when
            // the activity belongs to a section.
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            clsLUPayFrequency objClsLuPayFrequency = new clsLUPayFrequency();
            string strPayFreq = "";
            clsSection objClsSection = new clsSection();

            try
            {
                if (vblnRecurringActivity)
                {
                    if (vobjRecurringPeriodSelection == null) //section activity
                    {
                        // Turns the row's pay frequency key into its description text, which
                        // GetPayslipDateFromPayPeriod takes.
                        objClsLuPayFrequency.GetDescriptionFromPK(ref strPayFreq, vdrActivity.lngFKLUPayFrequency);

                        if (vdrSectionActivity != null)
                        {
                            // For a section, the payslip date is that of the company the section
                            // lookup returns; if no company is found an exception is thrown before
                            // anything is saved.
                            if (objClsSection.GetFirstCompanyInSectionByCompanyName(
                                vdrSectionActivity.lngFKSection, ref drCompany))
                            {
                                blnReturn = objClsPay.GetPayslipDateFromPayPeriod(strPayFreq,
                                    vdrActivity.lngPayWM, drCompany.lngPKCompany, ref dtmPayslipDate);

                                if (!blnReturn)
                                {
                                    throw new Exception("Error retrieving payslip date from first company in section.");
                                }
                            }
                            else
                            {
                                blnReturn = false;
                                throw new Exception("Error retrieving first company in section.");
                            }
                        }
                        else
                        {
                            // Company path: the company comes from the link row, which must not be
                            // null here.
                            blnReturn = objClsPay.GetPayslipDateFromPayPeriod(strPayFreq,
                                vdrActivity.lngPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate);
                        }

                        if (vdrSectionActivity != null)
                        {
                            blnReturn = SaveOneOffActivity(vdtmDueDateSeed, dtmPayslipDate, vdrActivity, vdrSectionActivity);
                        }
                        else
                        {
                            blnReturn = SaveOneOffActivity(vdtmDueDateSeed, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
                        }
                    }
                    else
                    {
                        // The series call reports problems through lsBLLMessages and its return
                        // value. Only the return value is passed out of this method.
                        blnReturn = SaveActivityAndSubsequentActivities(vdtmDueDateSeed, vobjRecurringPeriodSelection.lngFKLUPayFrequency,
                            vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, vdrSectionActivity, ref lsBLLMessages);
                    }
                }
                else
                {
                    // Single save without recurrence: the payslip date comes from the selection's
                    // frequency text and company, with the row's lngPayWM as the period.
                    blnReturn = objClsPay.GetPayslipDateFromPayPeriod(vobjRecurringPeriodSelection.strPayFrequency,
                    vdrActivity.lngPayWM, vobjRecurringPeriodSelection.intPKCompany, ref dtmPayslipDate);

                    if (vdrSectionActivity != null)
                    {
                        blnReturn = SaveOneOffActivity(vdtmDueDateSeed, dtmPayslipDate, vdrActivity, vdrSectionActivity);
                    }
                    else
                    {
                        blnReturn = SaveOneOffActivity(vdtmDueDateSeed, dtmPayslipDate, vdrActivity, vdrCompanyActivity);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills the view table with the company's activities of the given type and pay frequency
        /// after vdtmFrom, via clsDALActivity; whether the boundary date itself is included is
        /// decided by the DAL. The sequence update and delete methods take a table of this view
        /// type as input.
        /// </summary>
        public bool GetActivitiesForCompanyInTheSequenceAfterDate(int vintPKCompany, int vintPKLUActivityType,
            int vintPKLUPayFrequency, DateTime vdtmFrom, ref dstxActivities.vwActivitiesDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objClsDal = new clsDALActivity();

            try
            {
                blnReturn = objClsDal.SelectActivitiesForCompanyInTheSequenceAfterDate(vintPKCompany, vintPKLUActivityType,
                    vintPKLUPayFrequency, vdtmFrom, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Section counterpart: the same selection, filtered by section key instead of company key.
        /// </summary>
        public bool GetActivitiesForSectionInTheSequenceAfterDate(int vintPKSection, int vintPKLUActivityType,
            int vintPKLUPayFrequency, DateTime vdtmFrom, ref dstxActivities.vwActivitiesDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objClsDal = new clsDALActivity();

            try
            {
                blnReturn = objClsDal.SelectActivitiesForSectionInTheSequenceAfterDate(vintPKSection, vintPKLUActivityType,
                    vintPKLUPayFrequency, vdtmFrom, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Moves a whole sequence of activities by one number of days and sets a new subject,
        /// description and estimated duration on each. The day shift is fixed from the first view
        /// row: the new due date minus that row's due date. For each row the stored activity and
        /// its type are loaded, the shift is applied, the type's reschedule rule moves the date off
        /// non-working days, and the row is updated without a transaction. Both the stored row and
        /// the matching view row change. Per-row failures add a Critical message and the loop
        /// continues; blnReturn reflects the last row.
        /// </summary>
        public bool UpdateActivitiesInSequence(string vstrSubject, string vstrDescription, 
            DateTime vdtmDueDate, double vdblEstimatedDuration, ref dstxActivities.vwActivitiesDataTable rdtActivities, 
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            bool blnWorkingDays = false;
            int diffDays = 0;
            clsActivity objClsActivity = new clsActivity();
            clsLUActivityType objClsLUActivityType = new clsLUActivityType();
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            dstActivity.tblActivityRow drActivity = (dstActivity.tblActivityRow)dtActivity.NewRow();
            dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new dstLUActivityType.tblLUActivityTypeDataTable();
            dstLUActivityType.tblLUActivityTypeRow drLUActivityType = (dstLUActivityType.tblLUActivityTypeRow)dtLUActivityType.NewRow();
            clsConnection objConn = new clsConnection();
            clsBLLMessage objClsMessage;
            DateTime dtmRevisedDueDate = new DateTime();

            try
            {
                // Rows are handled one by one with separate updates, so rows already updated stay
                // changed if a later row fails.
                foreach (dstxActivities.vwActivitiesRow drActivities in rdtActivities.Rows)
                {
                    // dtActivity is shared across passes; the Clear after a successful reschedule
                    // empties it before the next load.
                    if (objClsActivity.GetActivityRow(drActivities.lngPKActivity, ref dtActivity))
                    {
                        drActivity = dtActivity[0];

                        if (objClsLUActivityType.GetLUActivityTypeRow(drActivity.lngFKLUActivityType, ref dtLUActivityType))
                        {
                            drLUActivityType = dtLUActivityType[0];

                            // The flag makes the shift computed once, from the first row in table
                            // order. Example: first row due 10 March and new date 13 March give a
                            // shift of 3 days, so a row due 10 April goes to 13 April before
                            // rescheduling.
                            if (!blnWorkingDays)
                            {
                                //Get number of days before move date...
                                diffDays = (vdtmDueDate - drActivities.dtmDueDate).Days;
                                // TimeSpan.Days drops any part of a day, so dates with times of
                                // day can give one day less than the calendar difference.
                                blnWorkingDays = true;
                            }

                            // The shift is applied to the stored due date, not the view's. It is
                            // applied before the reschedule, so each row is moved off non-working
                            // days on its own. In payslip-relative mode the stored payslip date
                            // is shifted instead, as it is the anchor for the offset.
                            dtmRevisedDueDate = (drLUActivityType.lngenmRescheduleAction == (int)clsEnum.enmRescheduleActivityAction.RescheduleRelativeToPayslipDate ? drActivity.dtmPayslipDate : drActivity.dtmDueDate).AddDays(diffDays);
                            drActivity.dtmDueDate = dtmRevisedDueDate;

                            // FirstOrDefault finds the first view row with this key, which is the
                            // current row unless the key appears twice; updating it lets the
                            // caller's table show the new date.
                            rdtActivities.AsEnumerable().FirstOrDefault(r => r.lngPKActivity == drActivities.lngPKActivity).dtmDueDate = dtmRevisedDueDate;

                            // The reschedule rule may move the shifted date again, so the view row
                            // is written a second time below with the final date.
                            if (MoveDueDateIfFallsOnNonWorkingDay(ref dtmRevisedDueDate, drLUActivityType, drActivity))
                            {
                                drActivity.dtmDueDate = dtmRevisedDueDate;
                                // Subject, description and estimated duration are overwritten on
                                // every row of the sequence with the same values.
                                drActivity.strSubject = vstrSubject;
                                drActivity.strDescription = vstrDescription;
                                drActivity.dblEstimatedDuration = vdblEstimatedDuration;

                                rdtActivities.AsEnumerable().FirstOrDefault(r => r.lngPKActivity
                                    == drActivities.lngPKActivity).strSubject = vstrSubject;
                                rdtActivities.AsEnumerable().FirstOrDefault(r => r.lngPKActivity
                                    == drActivities.lngPKActivity).strDescription = vstrDescription;
                                rdtActivities.AsEnumerable().FirstOrDefault(r => r.lngPKActivity
                                    == drActivities.lngPKActivity).dblEstimatedDuration = vdblEstimatedDuration;
                                rdtActivities.AsEnumerable().FirstOrDefault(r => r.lngPKActivity
                                    == drActivities.lngPKActivity).dtmDueDate = dtmRevisedDueDate;

                                // UpdateRow validates first; on failure its validation messages
                                // reach rlsBLLError before this method adds its own Update Error
                                // message.
                                if (objClsActivity.UpdateRow(drActivity, ref rlsBLLError))
                                {
                                    blnReturn = true;
                                }
                                else
                                {
                                    blnReturn = false;

                                    objClsMessage = new clsBLLMessage();
                                    objClsMessage.MessageTitle = "Update Error";
                                    objClsMessage.MessageDescription = "An error was encountered updating activity of "
                                        + drActivities.dtmDueDate.ToShortDateString() + ".";
                                    objClsMessage.MessageLocation = drActivities.strSubject;
                                    objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                                    rlsBLLError.Add(objClsMessage);
                                }

                                dtActivity.Clear();
                            }
                            else
                            {
                                blnReturn = false;

                                objClsMessage = new clsBLLMessage();
                                objClsMessage.MessageTitle = "Update Error";
                                objClsMessage.MessageDescription = "An error was encountered updating due date from "
                                    + drActivities.dtmDueDate.ToShortDateString() + ".";
                                objClsMessage.MessageLocation = drActivities.strSubject;
                                objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                                rlsBLLError.Add(objClsMessage);
                            }
                        }
                        else
                        {
                            blnReturn = false;

                            objClsMessage = new clsBLLMessage();
                            objClsMessage.MessageTitle = "Update Error";
                            objClsMessage.MessageDescription = "An error was encountered retrieving activity type of "
                                + drActivities.dtmDueDate.ToShortDateString() + " for update.";
                            objClsMessage.MessageLocation = drActivities.strSubject;
                            objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(objClsMessage);
                        }
                    }
                    else
                    {
                        blnReturn = false;

                        objClsMessage = new clsBLLMessage();
                        objClsMessage.MessageTitle = "Update Error";
                        objClsMessage.MessageDescription = "An error was encountered retrieving activity of "
                            + drActivities.dtmDueDate.ToShortDateString() + " for update.";
                        objClsMessage.MessageLocation = drActivities.strSubject;
                        objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLError.Add(objClsMessage);
                    }
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same sequence shift as the overload above, with the same first-row day difference and
        /// reschedule rule, but only the due dates change; subject, description and duration stay
        /// as stored.
        /// </summary>
        public bool UpdateActivitiesInSequence(DateTime vdtmDueDate, ref dstxActivities.vwActivitiesDataTable rdtActivities,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            bool blnWorkingDays = false;
            int diffDays = 0;
            clsActivity objClsActivity = new clsActivity();
            clsLUActivityType objClsLUActivityType = new clsLUActivityType();
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            dstActivity.tblActivityRow drActivity = (dstActivity.tblActivityRow)dtActivity.NewRow();
            dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new dstLUActivityType.tblLUActivityTypeDataTable();
            dstLUActivityType.tblLUActivityTypeRow drLUActivityType = (dstLUActivityType.tblLUActivityTypeRow)dtLUActivityType.NewRow();
            clsConnection objConn = new clsConnection();
            clsBLLMessage objClsMessage;
            DateTime dtmRevisedDueDate = new DateTime();

            try
            {
                foreach (dstxActivities.vwActivitiesRow drActivities in rdtActivities.Rows)
                {
                    if (objClsActivity.GetActivityRow(drActivities.lngPKActivity, ref dtActivity))
                    {
                        drActivity = dtActivity[0];

                        if (objClsLUActivityType.GetLUActivityTypeRow(drActivity.lngFKLUActivityType, ref dtLUActivityType))
                        {
                            drLUActivityType = dtLUActivityType[0];

                            if (!blnWorkingDays)
                            {
                                //Get number of days before move date...
                                diffDays = (vdtmDueDate - drActivities.dtmDueDate).Days;
                                blnWorkingDays = true;
                            }

                            // In payslip-relative mode the stored payslip date is shifted instead,
                            // as it is the anchor for the offset.
                            dtmRevisedDueDate = (drLUActivityType.lngenmRescheduleAction == (int)clsEnum.enmRescheduleActivityAction.RescheduleRelativeToPayslipDate ? drActivity.dtmPayslipDate : drActivity.dtmDueDate).AddDays(diffDays);
                            drActivity.dtmDueDate = dtmRevisedDueDate;

                            rdtActivities.AsEnumerable().FirstOrDefault(r => r.lngPKActivity
                                == drActivities.lngPKActivity).dtmDueDate = dtmRevisedDueDate;

                            if (MoveDueDateIfFallsOnNonWorkingDay(ref dtmRevisedDueDate, drLUActivityType, drActivity))
                            {
                                drActivity.dtmDueDate = dtmRevisedDueDate;

                                rdtActivities.AsEnumerable().FirstOrDefault(r => r.lngPKActivity
                                    == drActivities.lngPKActivity).dtmDueDate = dtmRevisedDueDate;

                                if (objClsActivity.UpdateRow(drActivity, ref rlsBLLError))
                                {
                                    blnReturn = true;
                                }
                                else
                                {
                                    blnReturn = false;

                                    objClsMessage = new clsBLLMessage();
                                    objClsMessage.MessageTitle = "Update Error";
                                    objClsMessage.MessageDescription = "An error was encountered updating activity of "
                                        + drActivities.dtmDueDate.ToShortDateString() + ".";
                                    objClsMessage.MessageLocation = drActivities.strSubject;
                                    objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                                    rlsBLLError.Add(objClsMessage);
                                }

                                dtActivity.Clear();
                            }
                            else
                            {
                                blnReturn = false;

                                objClsMessage = new clsBLLMessage();
                                objClsMessage.MessageTitle = "Update Error";
                                objClsMessage.MessageDescription = "An error was encountered updating due date from "
                                    + drActivities.dtmDueDate.ToShortDateString() + ".";
                                objClsMessage.MessageLocation = drActivities.strSubject;
                                objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                                rlsBLLError.Add(objClsMessage);
                            }
                        }
                        else
                        {
                            blnReturn = false;

                            objClsMessage = new clsBLLMessage();
                            objClsMessage.MessageTitle = "Update Error";
                            objClsMessage.MessageDescription = "An error was encountered retrieving activity type of "
                                + drActivities.dtmDueDate.ToShortDateString() + " for update.";
                            objClsMessage.MessageLocation = drActivities.strSubject;
                            objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(objClsMessage);
                        }
                    }
                    else
                    {
                        blnReturn = false;

                        objClsMessage = new clsBLLMessage();
                        objClsMessage.MessageTitle = "Update Error";
                        objClsMessage.MessageDescription = "An error was encountered retrieving activity of "
                            + drActivities.dtmDueDate.ToShortDateString() + " for update.";
                        objClsMessage.MessageLocation = drActivities.strSubject;
                        objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLError.Add(objClsMessage);
                    }
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Reassigns every activity in the view table to vintFKAssignedTo. Each stored row is
        /// loaded, given the new assignee and written through the validating UpdateRow; dates are
        /// not touched and the view rows are not changed. Failures add a Critical message and the
        /// loop continues, with blnReturn reflecting the last row.
        /// </summary>
        public bool UpdateActivitiesInSequence(int vintFKAssignedTo, dstxActivities.vwActivitiesDataTable vdtActivities,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsActivity objClsActivity = new clsActivity();
            clsLUActivityType objClsLUActivityType = new clsLUActivityType();
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            dstActivity.tblActivityRow drActivity = (dstActivity.tblActivityRow)dtActivity.NewRow();
            dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType = new dstLUActivityType.tblLUActivityTypeDataTable();
            dstLUActivityType.tblLUActivityTypeRow drLUActivityType = (dstLUActivityType.tblLUActivityTypeRow)dtLUActivityType.NewRow();
            clsConnection objConn = new clsConnection();
            clsBLLMessage objClsMessage;

            try
            {
                foreach (dstxActivities.vwActivitiesRow drActivities in vdtActivities.Rows)
                {
                    if (objClsActivity.GetActivityRow(drActivities.lngPKActivity, ref dtActivity))
                    {
                        drActivity = dtActivity[0];

                        drActivity.lngFKAssignedTo = vintFKAssignedTo;

                        if (objClsActivity.UpdateRow(drActivity, ref rlsBLLError))
                        {
                            blnReturn = true;
                        }
                        else
                        {
                            blnReturn = false;

                            objClsMessage = new clsBLLMessage();
                            objClsMessage.MessageTitle = "Update Error";
                            objClsMessage.MessageDescription = "An error was encountered updating activity of "
                                + drActivities.dtmDueDate.ToShortDateString() + ".";
                            objClsMessage.MessageLocation = drActivities.strSubject;
                            objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(objClsMessage);
                        }

                        // Clears the shared table after each attempt, whether or not the update
                        // succeeded, so the next load starts from an empty table.
                        dtActivity.Clear();
                    }
                    else
                    {
                        blnReturn = false;

                        objClsMessage = new clsBLLMessage();
                        objClsMessage.MessageTitle = "Update Error";
                        objClsMessage.MessageDescription = "An error was encountered retrieving activity of "
                            + drActivities.dtmDueDate.ToShortDateString() + " for update.";
                        objClsMessage.MessageLocation = drActivities.strSubject;
                        objClsMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLError.Add(objClsMessage);
                    }
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        //INSERT - UPDATE - DELETE - GET

        public Boolean GetActivityRow(int vintPK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            // Loads the activity with key vintPK into rdtActivity through
            // clsDALActivity.SelectRow. SaveActivity and the sequence update methods read row 0 of
            // the result afterwards, so they depend on the key being found.
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectRow(vintPK, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Reads through the parameterless SelectRows into the tblActivity table type rather than
        /// the view.
        /// </summary>
        public Boolean GetActivityRows(ref dstActivity.tblActivityDataTable rdtActivity)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectRows(ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Deletes one activity by key with no transaction of its own; the paired delete methods
        /// call it after removing the link row.
        /// </summary>
        public bool DeleteActivityRow(int vintPK)
        {
            bool blnReturn = true;

            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteRow(vintPK);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Passes straight to DeleteRows with no argument; which rows are removed is decided by the
        /// DAL.
        /// </summary>
        public bool DeleteActivityRows()
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteRows();
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Inserts only after clsActivityValidate.ValidateActivity accepts the row; when it
        /// rejects, no insert is tried, false is returned and the reasons are in rlsBLLMessage. The
        /// new key is written into rintPKRowJustInserted by the DAL.
        /// </summary>
        public Boolean InsertRow(dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();
            clsActivityValidate objClsValidate = new clsActivityValidate();

            try
            {

                if (objClsValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnReturn = objDalActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of InsertRow: the same validation gate, but the insert runs on the
        /// caller's connection and transaction, so the caller decides on commit or rollback.
        /// </summary>
        public Boolean InsertRow(dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();
            clsActivityValidate objClsValidate = new clsActivityValidate();

            try
            {

                if (objClsValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnReturn = objDalActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validating update without a transaction; the sequence update methods use it and rely on
        /// its messages landing in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstActivity.tblActivityRow vdrActivity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();
            clsActivityValidate objClsValidate = new clsActivityValidate();

            try
            {
                if (objClsValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnReturn = objDalActivity.UpdateRow(vdrActivity);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validating update run inside the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(dstActivity.tblActivityRow vdrActivity, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();
            clsActivityValidate objClsValidate = new clsActivityValidate();

            try
            {
                if (objClsValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnReturn = objDalActivity.UpdateRow(vdrActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Chooses update for a positive key and insert otherwise, without the validation that
        /// InsertRow and UpdateRow perform; rlsBLLMessage is passed in but not filled here.
        /// </summary>
        public bool SaveRow(dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                // A key of 0 or less takes the insert path and returns the new key by ref; a
                // positive key updates and leaves rintPKRowJustInserted unchanged.
                if (vdrActivity.lngPKActivity > 0)
                {
                    blnReturn = objDalActivity.UpdateRow(vdrActivity);
                }
                else
                {
                    blnReturn = objDalActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional SaveRow used by both SaveActivity overloads: a positive key updates,
        /// otherwise the row is inserted and its new key reported, all on the given connection and
        /// transaction. No validation runs on this path.
        /// </summary>
        public bool SaveRow(dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                if (vdrActivity.lngPKActivity > 0)
                {
                    blnReturn = objDalActivity.UpdateRow(vdrActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDalActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtActivity with the activities whose activity type key equals vintFK, via
        /// SelectByFKLUActivityType.
        /// </summary>
        public bool GetRowsByFKLUActivityType(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectByFKLUActivityType(vintFK, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtActivity with the activities whose pay frequency key equals vintFK.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectByFKLUPayFrequency(vintFK, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtActivity with the activities whose creator key equals vintFK.
        /// </summary>
        public bool GetRowsByFKCreatedBy(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectByFKCreatedBy(vintFK, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtActivity with the activities whose assignee key equals vintFK.
        /// </summary>
        public bool GetRowsByFKAssignedTo(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectByFKAssignedTo(vintFK, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtActivity with the activities whose owner key equals vintFK.
        /// </summary>
        public bool GetRowsByFKOwner(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectByFKOwner(vintFK, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtActivity with the activities whose activity group key equals vintFK.
        /// </summary>
        public bool GetRowsByFKLUActivityGroup(int vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.SelectByFKLUActivityGroup(vintFK, ref rdtActivity);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes all activities with the given activity type key in one DAL call; no link rows
        /// are removed by this method.
        /// </summary>
        public bool DeleteRowsByFKLUActivityType(int vintFK)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteByFKLUActivityType(vintFK);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes all activities with the given pay frequency key in one DAL call.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes all activities with the given creator key in one DAL call.
        /// </summary>
        public bool DeleteRowsByFKCreatedBy(int vintFK)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteByFKCreatedBy(vintFK);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes all activities with the given assignee key in one DAL call.
        /// </summary>
        public bool DeleteRowsByFKAssignedTo(int vintFK)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteByFKAssignedTo(vintFK);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes all activities with the given owner key in one DAL call.
        /// </summary>
        public bool DeleteRowsByFKOwner(int vintFK)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteByFKOwner(vintFK);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes all activities with the given activity group key in one DAL call.
        /// </summary>
        public bool DeleteRowsByFKLUActivityGroup(int vintFK)
        {
            bool blnReturn = true;
            clsDALActivity objDalActivity = new clsDALActivity();

            try
            {
                blnReturn = objDalActivity.DeleteByFKLUActivityGroup(vintFK);
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
