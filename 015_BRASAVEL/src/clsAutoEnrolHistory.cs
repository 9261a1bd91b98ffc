/*
 * Wraps a data-access class for auto-enrolment history rows with business-level methods that
 * select, insert, update, save, delete and transfer rows, and that work out enrolment state from
 * them. Each method creates its own clsDALAutoEnrolHistory, so no state carries between calls.
 * Insert and update pass the row through clsAutoEnrolHistoryValidate first. Overloads that take a
 * SqlConnection and SqlTransaction hand them to the data layer so the write joins the caller's
 * transaction. The most-recent lookups load every history row for an employee, then filter and
 * order them in memory by dtmTypeDate; exceptions are rethrown, and a false return means a failed
 * validation, a false data-layer result or an empty lookup.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Linq;
using System.Data;

//Additional
using GalneRen;
using Payroll = GalneRen.Payroll;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using AEEnums = GalneRen.AutoEnrolment.Enums;
using PensionEnums = GalneRen.Pensions.Enums;
using Constants = GalneRen.Generic.Constants;

namespace BRASAVEL
{
    /// <summary>
    /// The class has no fields, so an instance can be created for a single use and its methods
    /// called in any order.
    /// </summary>
    public class clsAutoEnrolHistory
    {
        /// <summary>
        /// Selects a row of data from the tblAutoEnrolmentHistory in the PayrollDB database, via clsDALAutoEnrolHistory.
        /// </summary>
        /// <param name="vintPK">Integer: This is the rows Primary Key</param>
        /// <param name="rdtAutoEnrolHistory">Parameter to pass back the AutoEnrolmentHistory row</param>
        /// <returns>Boolean: True = Select Worked, False: Select Failed</returns>
        public bool GetAutoEnrolHistoryRow(int vintPK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            // The returned flag is whatever SelectRow reports for the key. rdtAutoEnrolHistory is
            // passed on by reference, so the data layer can fill the caller's table or assign a
            // new one.
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Select row
            //-------------
            try
            {
                // A SqlException or any other exception from the data layer is caught below and
                // rethrown, so the method returns normally only when the select itself ran.
                blnSelect = ds.SelectRow(vintPK, ref rdtAutoEnrolHistory);
            }
            catch (SqlException e)
            {

                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }


        /// <summary>
        /// Selects a rows of data from the tblAutoEnrolmentHistory in the PayrollDB database, via clsDALAutoEnrolHistory.
        /// </summary>
        /// <param name="rdtAutoEnrolHistory">Parameter to pass back the AutoEnrolmentHistory table</param>
        /// <returns>Boolean: True = Select Worked, False: Select Failed</returns>
        public bool GetAutoEnrolHistoryRows(ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            // Follows the single-row select, but no key is passed, so the data layer alone decides
            // which rows land in rdtAutoEnrolHistory.
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Select rows
            //--------------
            try
            {
                blnSelect = ds.SelectRows(ref rdtAutoEnrolHistory);
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Deletes a row of data from the tblAutoEnrolmentHistory in the PayrollDB database, via clsDALAutoEnrolHistory.
        /// </summary>
        /// <param name="vintPK">Integer: This is the rows Primary Key</param>
        /// <returns>Boolean: True = Deleted Worked, False: Delete Failed</returns>
        public bool DeleteAutoEnrolHistoryRow(int vintPK)
        {
            // Returns the data layer's delete result for the given key; nothing at this level
            // validates the key or checks that the row exists.
            bool blnDelete = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Delete row
            //-------------
            try
            {
                blnDelete = ds.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnDelete = false;
                throw e;
            }
            catch (Exception e)
            {
                blnDelete = false;
                throw e;
            }

            return blnDelete;
        }

        /// <summary>
        /// Deletes all rows of data from the tblAutoEnrolmentHistory in the PayrollDB database, via clsDALAutoEnrolHistory.
        /// </summary>
        /// <returns>Boolean: True = Deleted Worked, False: Delete Failed</returns>
        public bool DeleteAutoEnrolHistoryRows()
        {
            // DeleteRows is called with no argument, so which rows go is decided entirely by the
            // data layer; nothing here narrows it.
            bool blnDelete = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Delete rows
            //--------------
            try
            {
                blnDelete = ds.DeleteRows();
            }
            catch (SqlException e)
            {
                blnDelete = false;
                throw e;
            }
            catch (Exception e)
            {
                blnDelete = false;
                throw e;
            }

            return blnDelete;
        }

        /// <summary>
        /// Inserts a row of data into the tblAutoEnrolmentHistory in the PayrollDB database, via clsDALAutoEnrolHistory.
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">AutoEnrolmentHistory row containing data to insert</param>
        /// <param name="rintPKRowJustInserted">Integer: PK of the row just inserted - if no insert, 0 will be returned</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessages containing any errors that occurred within the BLL: no msgs = no errors</param>
        /// <returns>Boolean: True = Insert Worked, False: Validation / Insert Failed</returns>
        public bool InsertRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs first and can add entries to rlsBLLMessage. The data layer inserts
            // the row and sets rintPKRowJustInserted only when validation returns true.
            bool blnInsert = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //Call the Business Logic Layer AutoEnrolment History Validation Class
            clsAutoEnrolHistoryValidate clAutoEnrolHistory = new clsAutoEnrolHistoryValidate();

            //1. Validate the data before carrying out the insert
            //---------------------------------------------------
            try
            {
                // A false validation skips the database entirely, and rintPKRowJustInserted keeps
                // whatever value the caller passed in.
                if (clAutoEnrolHistory.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage) == true)
                {
                    // Once validation passes, the return value is the data layer's insert result.
                    blnInsert = ds.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted);
                }
                else
                {
                    blnInsert = false;
                }
            }
            catch (SqlException e)
            {
                blnInsert = false;
                throw e;
            }
            catch (Exception e)
            {
                blnInsert = false;
                throw e;
            }

            return blnInsert;
        }

        /// <summary>
        /// Transactional form of InsertRow with the same validation. The connection and transaction
        /// go to the data layer so the insert is part of the caller's unit of work; nothing in this
        /// method commits or rolls back.
        /// </summary>
        public bool InsertRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnInsert = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //Call the Business Logic Layer AutoEnrolment History Validation Class
            clsAutoEnrolHistoryValidate clAutoEnrolHistory = new clsAutoEnrolHistoryValidate();

            //1. Validate the data before carrying out the insert
            //---------------------------------------------------
            try
            {
                if (clAutoEnrolHistory.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage) == true)
                {
                    // rcnn and rtrn are forwarded by reference, so if the data layer assigns new
                    // objects to them, the caller's variables change too.
                    blnInsert = ds.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnInsert = false;
                }
            }
            catch (SqlException e)
            {
                blnInsert = false;
                throw e;
            }
            catch (Exception e)
            {
                blnInsert = false;
                throw e;
            }

            return blnInsert;
        }

        /// <summary>
        /// Updates a row of data in the tblAutoEnrolmentHistory in the PayrollDB database, via clsDALAutoEnrolHistory.
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">AutoEnrolmentHistory row containing data to Update</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessages containing any errors that occurred within the BLL: no msgs = no errors</param>
        /// <returns>Boolean: True = Update Worked, False: Validation / Update Failed</returns>
        public bool UpdateRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Mirrors InsertRow: the row must pass ValidateAutoEnrolHistory before UpdateRow is
            // reached, and a failed validation returns false with the reasons in rlsBLLMessage.
            bool blnUpdate = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //Call the Business Logic Layer AutoEnrolment History Validation Class
            clsAutoEnrolHistoryValidate clAutoEnrolHistory = new clsAutoEnrolHistoryValidate();

            //1. Validate the data before carrying out the Update
            //---------------------------------------------------
            try
            {
                if (clAutoEnrolHistory.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage) == true)
                {
                    // Only a row that passed validation is written, and the data layer's result
                    // becomes the return value.
                    blnUpdate = ds.UpdateRow(vdrAutoEnrolHistory);
                }
                else
                {
                    blnUpdate = false;
                }
            }
            catch (SqlException e)
            {
                blnUpdate = false;
                throw e;
            }
            catch (Exception e)
            {
                blnUpdate = false;
                throw e;
            }

            return blnUpdate;
        }

        /// <summary>
        /// Transactional UpdateRow with the same validation gate. The caller's connection and
        /// transaction are forwarded, and nothing is committed here.
        /// </summary>
        public bool UpdateRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnUpdate = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //Call the Business Logic Layer AutoEnrolment History Validation Class
            clsAutoEnrolHistoryValidate clAutoEnrolHistory = new clsAutoEnrolHistoryValidate();

            //1. Validate the data before carrying out the Update
            //---------------------------------------------------
            try
            {
                if (clAutoEnrolHistory.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage) == true)
                {
                    blnUpdate = ds.UpdateRow(vdrAutoEnrolHistory, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdate = false;
                }
            }
            catch (SqlException e)
            {
                blnUpdate = false;
                throw e;
            }
            catch (Exception e)
            {
                blnUpdate = false;
                throw e;
            }

            return blnUpdate;
        }

        /// <summary>
        /// Chooses insert or update from the row's key. Unlike InsertRow and UpdateRow, it calls
        /// the data layer directly without clsAutoEnrolHistoryValidate, so rlsBLLMessage is never
        /// added to.
        /// </summary>
        public bool SaveRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSave = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();


            //1. Save the data
            //---------------------------------------------------
            try
            {
                // A positive lngPKAutoEnrolHistory marks an existing row and goes to UpdateRow;
                // zero or a negative value means a new row and goes to InsertRow. Example: key 42
                // updates row 42, while key 0 inserts and sets rintPKRowJustInserted.
                if (vdrAutoEnrolHistory.lngPKAutoEnrolHistory > 0)
                {
                    blnSave = ds.UpdateRow(vdrAutoEnrolHistory);
                }
                else
                {
                    // rintPKRowJustInserted is written only on this branch; after an update it
                    // keeps the caller's value.
                    blnSave = ds.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnSave = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSave = false;
                throw e;
            }

            return blnSave;
        }

        /// <summary>
        /// Saves a row of data in the tblAutoEnrolmentHistory in the PayrollDB database, via clsDALAutoEnrolHistory.
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">AutoEnrolmentHistory row containing data to Save</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessages containing any errors that occurred within the BLL: no msgs = no errors</param>
        /// <returns>Boolean: True = Save Worked, False: Save Failed</returns>
        public bool SaveRow(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional SaveRow with the same choice: a key above zero updates, anything else
            // inserts. Both branches pass rcnn and rtrn on so the write joins the caller's
            // transaction.
            bool blnSave = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();


            //1. Save the data
            //---------------------------------------------------
            try
            {
                // The same threshold as the non-transactional SaveRow, so a row saved either way
                // takes the same branch.
                if (vdrAutoEnrolHistory.lngPKAutoEnrolHistory > 0)
                {
                    blnSave = ds.UpdateRow(vdrAutoEnrolHistory, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSave = ds.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnSave = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSave = false;
                throw e;
            }

            return blnSave;
        }

        /// <summary>
        /// Loads the history rows for one employee key into rdtAutoEnrolHistory. The same
        /// data-layer call, SelectByFKEmployee, feeds the transfer, most-recent and
        /// ceased-this-period methods below.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Select rows
            //-------------
            try
            {
                blnSelect = ds.SelectByFKEmployee(vintFK, ref rdtAutoEnrolHistory);
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Select by the pay foreign key; the flag and the table come straight back from
        /// SelectByFKpay.
        /// </summary>
        public bool GetRowsByFKpay(int vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Select rows
            //-------------
            try
            {
                blnSelect = ds.SelectByFKpay(vintFK, ref rdtAutoEnrolHistory);
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Deletes by employee key through the data layer; the returned flag does not say how many
        /// rows were removed.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnDelete = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Delete rows
            //-------------
            try
            {
                blnDelete = ds.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException e)
            {
                blnDelete = false;
                throw e;
            }
            catch (Exception e)
            {
                blnDelete = false;
                throw e;
            }

            return blnDelete;
        }

        /// <summary>
        /// Pay-key counterpart of DeleteRowsByFKEmployee, returning the data layer's flag
        /// unchanged.
        /// </summary>
        public bool DeleteRowsByFKpay(int vintFK)
        {
            bool blnDelete = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Delete rows
            //-------------
            try
            {
                blnDelete = ds.DeleteByFKpay(vintFK);
            }
            catch (SqlException e)
            {
                blnDelete = false;
                throw e;
            }
            catch (Exception e)
            {
                blnDelete = false;
                throw e;
            }

            return blnDelete;
        }

        /// <summary>
        /// The enum is passed to the data layer as the enum type rather than cast to int, so any
        /// conversion is left to SelectAutoEnrolHistoryByFKCompanyAndType.
        /// </summary>
        public bool GetAutoEnrolHistoryByFKCompanyAndType(int vintFKCompany, AEEnums.Activities vintAutoEnrolType, ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Select rows
            //-------------
            try
            {
                blnSelect = ds.SelectAutoEnrolHistoryByFKCompanyAndType(vintFKCompany, vintAutoEnrolType, ref rdtAutoEnrolHistory);
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Moves an employee's history to another employee key. It reads every row under vintFKOld,
        /// sets lngFKEmployee to vintFKNew and updates the rows one at a time, with no transaction
        /// around the loop.
        /// </summary>
        public bool TransferAutoEnrolHistoryByFKEmployee(int vintFKOld, int vintFKNew)
        {
            bool blnTransfer = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            // A local table holds only the rows being moved, so no caller data is touched.
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dt = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            //1. Select rows
            //-------------
            try
            {
                blnTransfer = ds.SelectByFKEmployee(vintFKOld, ref dt);

                // If the select reports false, no row is changed and false is returned.
                if (blnTransfer == true)
                {
                    //2. Update rows adding the new FK
                    //--------------------------------
                    foreach (dstAutoEnrolHistory.tblAutoEnrolHistoryRow dr in dt.Rows)
                    {
                        // The key is changed on the in-memory row before UpdateRow writes it back.
                        dr.lngFKEmployee = vintFKNew;

                        // blnTransfer is overwritten on each pass, so the returned value reflects
                        // the last row's update. With no rows found, it keeps the select's result.
                        // An exception partway through leaves the earlier rows already moved.
                        blnTransfer = ds.UpdateRow(dr);
                    }
                }
            }
            catch (SqlException e)
            {
                blnTransfer = false;
                throw e;
            }
            catch (Exception e)
            {
                blnTransfer = false;
                throw e;
            }

            return blnTransfer;
        }

        /// <summary>
        /// Returns the row with the latest dtmTypeDate for an employee, using the caller's table as
        /// the buffer the data layer fills.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployee(int vintFK, dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory, ref dstAutoEnrolHistory.tblAutoEnrolHistoryRow rdrAutoEnrolHistory)
        {
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //Row Instance
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow dr = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            //1. Select row
            //-------------
            try
            {
                // The parameter itself is passed by ref. A table the data layer assigns therefore
                // replaces only this method's reference, while rows added to the existing object
                // stay visible to the caller.
                blnSelect = ds.SelectByFKEmployee(vintFK, ref dtAutoEnrolHistory);

                // The row count guards First, which would throw on an empty sequence.
                // OrderByDescending is stable, so when several rows share the newest dtmTypeDate,
                // the one earliest in the table is chosen.
                if (blnSelect == true && dtAutoEnrolHistory.Rows.Count > 0)
                {
                    //If successful select Row.
                    dr = dtAutoEnrolHistory.OrderByDescending(a => a.dtmTypeDate).First();
                    rdrAutoEnrolHistory = dr;
                }

                // An empty result forces false even if the select reported success, and
                // rdrAutoEnrolHistory keeps whatever the caller passed in.
                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    blnSelect = false;
                }
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Latest-row lookup for an employee in which only rows whose dtmTypeDate is on or before
        /// dtmPRPEndDate count.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployeeBeforeDate(int vintFK, DateTime dtmPRPEndDate, dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory, ref dstAutoEnrolHistory.tblAutoEnrolHistoryRow rdrAutoEnrolHistory)
        {
            // A date at or below the shared default value is treated as missing and rejected with
            // ArgumentNullException before any database call.
            if (dtmPRPEndDate <= Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                throw new ArgumentNullException("PRP End Date is null.");

            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //Row Instance
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow dr = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            //1. Select row
            //-------------
            try
            {
                blnSelect = ds.SelectByFKEmployee(vintFK, ref dtAutoEnrolHistory);

                // Rows after the end date are ignored. Example: with rows on days 3, 10 and 25 and
                // an end date of day 20, the day-10 row is returned; with an end date of day 1,
                // the result is false.
                if (blnSelect == true)
                {
                    // If any row entries exist prior to the PRP End Date 
                    // then gather those before returning the most recent
                    if (dtAutoEnrolHistory.Where(a => a.dtmTypeDate <= dtmPRPEndDate).Count() > 0)
                    {
                        // The filter runs twice, once for the existence check and once here. Both
                        // use <=, so a row dated exactly on the end date qualifies.
                        dr = dtAutoEnrolHistory.Where(a => a.dtmTypeDate <= dtmPRPEndDate).OrderByDescending(a => a.dtmTypeDate).First();
                        rdrAutoEnrolHistory = dr;
                    }
                    else
                    {
                        blnSelect = false;
                    }
                }

                // An empty table means false whatever the select's flag was.
                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    blnSelect = false;
                }
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Finds the newest row of one activity type for an employee. The table is local, so unlike
        /// the overloads that take a table, the loaded rows are discarded afterwards.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(int vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryRow rdrAutoEnrolHistory, AEEnums.Activities enmAutoEnrolHistoryType)
        {
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            // A fresh table on each call means repeated calls, such as the two in
            // GetDateAEPensionRestartedByFKEmployee, each start empty.
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dt = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            //Row Instance
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow dr = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dt.NewRow();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtReturn = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            //1. Select row
            //-------------
            try
            {
                // All of the employee's rows are loaded and then filtered in memory, comparing
                // lngAutoEnrolType with the int value of the requested enum.
                blnSelect = ds.SelectByFKEmployee(vintFK, ref dt);

                if (blnSelect == true)
                {
                    //If successful select Row.
                    if (dt.Where(a => a.lngAutoEnrolType == (int)enmAutoEnrolHistoryType).Count() > 0)
                    {
                        // Among rows of the requested type, the latest dtmTypeDate wins. If there
                        // are none of that type, the method returns false and the ref row is
                        // unchanged.
                        dr = dt.Where(a => a.lngAutoEnrolType == (int)enmAutoEnrolHistoryType).OrderByDescending(a => a.dtmTypeDate).First();
                        rdrAutoEnrolHistory = dr;
                    }
                    else
                    {
                        blnSelect = false;
                    }
                }

                if (dt.Rows.Count == 0)
                {
                    blnSelect = false;
                }
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Loads into its own table and picks the latest row with OrderBy then Last, rather than
        /// OrderByDescending then First.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployee(int vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryRow rdrAutoEnrolHistory)
        {
            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dt = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            //Row Instance
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow dr = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dt.NewRow();

            //1. Select row
            //-------------
            try
            {
                blnSelect = ds.SelectByFKEmployee(vintFK, ref dt);

                // OrderBy is stable, so when the newest dtmTypeDate is tied, Last returns the tied
                // row that comes latest in the table. This is the opposite tie choice from the
                // overload that takes a table.
                if (blnSelect == true && dt.Rows.Count > 0)
                {
                    //If successful select Row.
                    dr = dt.OrderBy(pt=>pt.dtmTypeDate).Last();
                    rdrAutoEnrolHistory = dr;
                }

                // No rows for the employee returns false and leaves the caller's row reference as
                // it was.
                if (dt.Rows.Count == 0)
                {
                    blnSelect = false;
                }
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Before-date lookup with its own table, keeping the same default-date check and the same
        /// inclusive cut-off as the overload that takes a table.
        /// </summary>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployeeBeforeDate(int vintFK, DateTime dtmPRPEndDate, ref dstAutoEnrolHistory.tblAutoEnrolHistoryRow rdrAutoEnrolHistory)
        {
            // A missing end date is rejected before any work is done.
            if (dtmPRPEndDate <= Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                throw new ArgumentNullException("PRP End Date is null.");

            bool blnSelect = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dt = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            //Row Instance
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow dr = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dt.NewRow();

            //1. Select row
            //-------------
            try
            {
                blnSelect = ds.SelectByFKEmployee(vintFK, ref dt);

                // Example: with rows on days 5 and 15 and an end date of day 15, both qualify and
                // the day-15 row is returned; ties on the newest date go to the last row in table
                // order.
                if (blnSelect == true)
                {
                    // If any rows exist prior to or on the PRP End Date, get the most recent of those
                    if (dt.Where(a=>a.dtmTypeDate <= dtmPRPEndDate).Count() > 0)
                    {
                        //If successful select Row.
                        dr = dt.Where(a => a.dtmTypeDate <= dtmPRPEndDate).OrderBy(pt => pt.dtmTypeDate).Last();
                        rdrAutoEnrolHistory = dr;
                    }
                    else
                    {
                        // Rows exist but all fall after the end date, so the lookup fails rather
                        // than falling back to a later row.
                        blnSelect = false;
                    }
                }

                if (dt.Rows.Count == 0)
                {
                    blnSelect = false;
                }
            }
            catch (SqlException e)
            {
                blnSelect = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSelect = false;
                throw e;
            }

            return blnSelect;
        }

        /// <summary>
        /// Maps a row's activity type to an enrolled flag. Opt_In, both declarations of compliance,
        /// Triggered, Re_Triggered and Contacted count as enrolled; Opt_Out, Failed,
        /// Not_SSAS_Relevant, Cease, Error and Discrepancy do not.
        /// </summary>
        public bool IsEnrolledInAutoEnrolmentPensionScheme(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory)
        {
            // The flag starts true and the switch has no default branch, so a type value matching
            // none of the cases reports enrolled. The int overload reports false for such a value.
            bool blnIsEnrolled = true;

            switch (vdrAutoEnrolHistory.lngAutoEnrolType)
            {
                case (int)AEEnums.Activities.Opt_Out: // Opted Out
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Opt_In: // Opted In
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Failed:   // Failed
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Not_SSAS_Relevant: // Not SSAS Relevant
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.First_Declaration_Of_Compliance: // First Declaration of Compliance
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Re_Declaration_Of_Compliance: // Re-Declaration of Compliance
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Cease: // Ceased
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Triggered: // Triggered
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Re_Triggered: // Re-Triggered 
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Contacted: // Contacted
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Error: // Error
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Discrepancy: // Discrepancy
                    blnIsEnrolled = false;
                    break;
            }

            return blnIsEnrolled;
        }

        /// <summary>
        /// The same mapping for a raw type value, for use when no row is at hand.
        /// </summary>
        public bool IsEnrolledInAutoEnrolmentPensionScheme(int vlngAutoEnrolType)
        {
            bool blnIsEnrolled = true;

            switch (vlngAutoEnrolType)
            {
                case (int)AEEnums.Activities.Opt_Out: // Opted Out
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Opt_In: // Opted In
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Failed:   // Failed 
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Not_SSAS_Relevant: // Not SSAS Relevant
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.First_Declaration_Of_Compliance: // First Declaration of Compliance
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Re_Declaration_Of_Compliance: // Re-Declaration of Compliance
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Cease: // Ceased
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Triggered: // Triggered
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Re_Triggered: // Re-Triggered 
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Contacted: // Contacted
                    blnIsEnrolled = true;
                    break;
                case (int)AEEnums.Activities.Error: // Error
                    blnIsEnrolled = false;
                    break;
                case (int)AEEnums.Activities.Discrepancy: // Discrepancy                    
                    blnIsEnrolled = false;
                    break;

                // Any value not listed, such as one outside the enum, is treated as not enrolled.
                default:
                    blnIsEnrolled = false;
                    break;
            }

            return blnIsEnrolled;
        }

        /// <summary>
        /// Reports whether the employee has any Cease row dated within the pay reference period,
        /// with both ends inclusive.
        /// </summary>
        public bool IsEmployeePensionCeasedThisPeriod(int lngPKEmployee, DateTime dtmPayReferencePeriodStart, DateTime dtmPayReferencePeriodEnd)
        {
            bool blnSelect = false;
            bool blnIsCeased = false;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory clDAL = new clsDALAutoEnrolHistory();

            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dt = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            //1. Select rows
            //--------------
            try
            {
                // Every row for the employee is loaded; filtering by type and date is done in the
                // loop below.
                blnSelect = clDAL.SelectByFKEmployee(lngPKEmployee, ref dt);

                if (blnSelect == true)
                {
                    // The loop does not stop at the first match, and once blnIsCeased is true it
                    // stays true. Example: for a period from day 1 to day 30, a Cease on day 30
                    // returns true and a Cease on day 31 does not.
                    foreach (dstAutoEnrolHistory.tblAutoEnrolHistoryRow dr in dt.Rows)
                    {
                        if (dr.lngAutoEnrolType == (int)AEEnums.Activities.Cease)
                        {
                            if (dr.dtmTypeDate >= dtmPayReferencePeriodStart && dr.dtmTypeDate <= dtmPayReferencePeriodEnd)
                            {
                                blnIsCeased = true;
                            }
                        }
                    }
                }

                // No history rows means not ceased, and a false select also leaves the initial
                // false in place.
                if (dt.Rows.Count == 0)
                {
                    blnIsCeased = false;
                }
            }
            catch (SqlException e)
            {
                blnIsCeased = false;
                throw e;
            }
            catch (Exception e)
            {
                blnIsCeased = false;
                throw e;
            }

            return blnIsCeased;
        }

        #region TALMEVIK_Crystal_Reports_BLL (Extended further)
        /// <summary>
        /// Sets a submission status on a company's history rows in one data-layer call; which rows
        /// are touched is decided in UpdateAEHistorySubmissionStatusByCompany.
        /// </summary>
        public bool UpdateAEHistorySubmissionStatusByCompany(int lngFKCompany, Payroll.Enums.SubmissionStatus venmSubmissionStatus)
        {
            bool blnUpdate = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            try
            {
                blnUpdate = ds.UpdateAEHistorySubmissionStatusByCompany(lngFKCompany, venmSubmissionStatus);
            }
            catch (SqlException e)
            {
                blnUpdate = false;
                throw e;
            }
            catch (Exception e)
            {
                blnUpdate = false;
                throw e;
            }

            return blnUpdate;
        }

        /// <summary>
        /// Letter-status counterpart of the submission-status update, also applied per company
        /// through a single data-layer call.
        /// </summary>
        public bool UpdateAEHistoryLetterStatusByCompany(int lngFKCompany, PensionEnums.LetterStatus venmLetterStatus)
        {
            bool blnUpdate = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            try
            {
                blnUpdate = ds.UpdateAEHistoryLetterStatusByCompany(lngFKCompany, venmLetterStatus);
            }
            catch (SqlException e)
            {
                blnUpdate = false;
                throw e;
            }
            catch (Exception e)
            {
                blnUpdate = false;
                throw e;
            }

            return blnUpdate;
        }
        #endregion

        #region TALMEVIK_Payroll_07_08 (Tidy up)
        /// <summary>
        /// Works out when an employee's pension restarted. It takes the pertinent date of the
        /// latest Opt_In row and replaces it with the type date of the latest Re_Triggered row when
        /// that is later.
        /// </summary>
        public DateTime GetDateAEPensionRestartedByFKEmployee(int vintFKEmployee)
        {
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            // Placeholder for the ref parameter. It is read only after a lookup returns true, by
            // which point the lookup has replaced it.
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            // If neither lookup finds a row, the shared default date is returned, so callers
            // compare against that value to detect that there was no restart.
            DateTime dtmDate = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            //1. Select rows
            //--------------
            try
            {
                // For Opt_In the value taken is dtmPertinentDate, while for Re_Triggered it is
                // dtmTypeDate; the two columns differ. Both lookups still choose their row by
                // dtmTypeDate.
                if (GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(vintFKEmployee, ref drAutoEnrolHistory, AEEnums.Activities.Opt_In))
                {
                    dtmDate = drAutoEnrolHistory.dtmPertinentDate;
                }

                // The same row variable is reused; if this second lookup fails, the Opt_In row
                // stays in it but is not read. Example: an Opt_In pertinent date of day 5 and a
                // Re_Triggered type date of day 20 give day 20; with Opt_In on day 20 and
                // Re_Triggered on day 5, day 20 is kept.
                if (GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(vintFKEmployee, ref drAutoEnrolHistory, AEEnums.Activities.Re_Triggered))
                {
                    if (drAutoEnrolHistory.dtmTypeDate > dtmDate)
                        dtmDate = drAutoEnrolHistory.dtmTypeDate;
                }
            }
            catch (SqlException e)
            {
                // Exceptions keep their type as they reach the caller, and no date is returned on
                // failure.
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }

            return dtmDate;
        }
        #endregion

        #region Auto Enrolment New Requirements (20/03/2013)
        /// <summary>
        /// Deletes an employee's rows of one activity type, passing the enum to the data layer as
        /// is.
        /// </summary>
        public bool DeleteRowsByFKEmployeeAndEnrolmentType(int vintFK, AEEnums.Activities vlngAutoEnrolType)
        {
            bool blnDelete = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Delete rows
            //-------------
            try
            {
                blnDelete = ds.DeleteByFKEmployeeAndEnrolmentType(vintFK, vlngAutoEnrolType);
            }
            catch (SqlException e)
            {
                blnDelete = false;
                throw e;
            }
            catch (Exception e)
            {
                blnDelete = false;
                throw e;
            }

            return blnDelete;
        }
        #endregion

        #region PENSIONS - Suggested Amends (18/12/2013)
        /// <summary>
        /// Removes duplicate history rows of one type for an employee. What counts as a duplicate,
        /// and which copy survives, is decided in DeleteAutoEnrolHistoryDuplicatesByFKEmployee.
        /// </summary>
        public bool DeleteAutoEnrolHistoryDuplicatesByFKEmployee(int vintFKEmployee, AEEnums.Activities vlngAutoEnrolType)
        {
            bool blnDelete = true;

            //Call the Data Access Layer AutoEnrolmentHistory Class
            clsDALAutoEnrolHistory ds = new clsDALAutoEnrolHistory();

            //1. Delete duplicate rows
            //-------------
            try
            {
                // Here the enum is cast to int before the call, unlike
                // DeleteRowsByFKEmployeeAndEnrolmentType, which passes the enum type.
                blnDelete = ds.DeleteAutoEnrolHistoryDuplicatesByFKEmployee(vintFKEmployee, (int)vlngAutoEnrolType);
            }
            catch (SqlException e)
            {
                blnDelete = false;
                throw e;
            }
            catch (Exception e)
            {
                blnDelete = false;
                throw e;
            }

            return blnDelete;
        }
        #endregion
    }
}
