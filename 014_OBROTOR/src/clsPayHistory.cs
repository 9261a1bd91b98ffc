/*
 * Business-layer wrapper for pay history rows. Most methods create a clsDALPayHistory, pass a
 * typed table or row to it (tables by ref so the data layer can fill them), and return its
 * boolean, rethrowing any exception. The sync methods copy an employee field change, recorded in a
 * temp update row, into pay history. IsPayHistoryFieldLinkedToEmployee decides whether the field
 * matters. SavePayHistoryFromTempUpdateRecord then finds the employee by web key and looks for a
 * pay history row for the update's creation date. It either edits that row, also producing an SQL
 * update string, or hands off to CreatePayHistoryFromTempUpdateRecord to save a new defaulted row.
 * InsertRow and UpdateRow validate first, while SaveRow picks update or insert from the primary
 * key.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Generic;
using QUAVOLIX;

namespace OBROTOR
{
    /// <summary>
    /// The class has no fields: every method builds its own data-access or helper objects, so calls
    /// share no state and need no particular order.
    /// </summary>
    public class clsPayHistory
    {
        #region ####### Select Rows #######

        /// <summary>
        /// Passes the employee key straight to the data layer's SelectMostRecentByFKEmployee and
        /// returns its result, with rdtPayHistory filled by that call.
        /// </summary>
        public bool GetMostRecentEmployeePayHistory(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.SelectMostRecentByFKEmployee(vintFK, ref rdtPayHistory);

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        #endregion

        #region ######## Sync ##########

        /// <summary>
        /// Returns true only for the five employee columns listed below, and only when the table
        /// name is exactly "tblEmployee". The comparison is case-sensitive, so ("tblEmployee",
        /// "dblSalary") gives true, while ("tblEmployee", "DBLSALARY") and ("tblPayHistory",
        /// "dblSalary") give false. A null field name falls to the default case and gives false
        /// without throwing.
        /// </summary>
        public static bool IsPayHistoryFieldLinkedToEmployee(string strTableName, string strFieldName)
        {
            bool blnReturn = false;

            try
            {
                // These names are employee column names; pay frequency is spelled
                // lngFKLUPayFrequency here and is renamed by ReturnPayHistoryFieldName before it
                // is used against tblPayHistory.
                if (strTableName == "tblEmployee")
                {
                    switch (strFieldName)
                    {
                        case "lngFKLUPayFrequency":
                            blnReturn = true;
                            break;
                        case "blnSalaried":
                            blnReturn = true;
                            break;
                        case "dblPayRate":
                            blnReturn = true;
                            break;
                        case "dblStdHours":
                            blnReturn = true;
                            break;
                        case "dblSalary":
                            blnReturn = true;
                            break;
                        default:
                            break;
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Mirrors one employee field change into pay history. If no employee matches the temp
        /// row's web key, nothing is written, strSQL keeps its incoming value and no message is
        /// added. The boolean stays false on every path that completes, so callers learn of
        /// failures only through rlsBLLMessage and of the generated statement only through strSQL.
        /// </summary>
        public static bool SavePayHistoryFromTempUpdateRecord(dstTempUpdate.tblTempUpdateRow drTempUpdate, string strFieldName, string strNewValue, ref string strSQL, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = false;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee objEmployee = new clsEmployee();

            // The pay history lookup uses dtmCreated converted to a short date string and parsed
            // back, which drops the time of day. A temp row created at 14:35 on some day is
            // searched as midnight of that day, using the current culture's short date format in
            // both directions.
            try
            {
                //********** First get the associated employee record *****************
                if(objEmployee.GetRowsByWPKEmployee((int)drTempUpdate.lngWebPrimaryKey, ref dtEmployee))
                {
                    //********** Now find the pay history record based on the effective date *****************
                    if (GetRowsByFKEmployeeAndDate(dtEmployee[0].lngPKEmployee, DateTime.Parse(drTempUpdate.dtmCreated.ToShortDateString()), ref dtPayHistory))
                    {
                        // Must run before GetUpdateString and ApplyPayHistoryValue because both
                        // work with pay history column names. For example, "lngFKLUPayFrequency"
                        // becomes "lngFKPayFrequency", while "dblSalary" passes through unchanged.
                        ReturnPayHistoryFieldName(ref strFieldName);
                        //********** Pay History record found so build SQL string to update field ************
                        strSQL = clsString.GetUpdateString("tblPayHistory", strFieldName, strNewValue, dtPayHistory[0].lngPKPayHistory, drTempUpdate.strDataType, "lngPK");

                        // Only the first matched row, index 0, is changed, even if the lookup
                        // returned several rows. The SQL string above is built before this and
                        // does not depend on whether the update below succeeds.
                        ApplyPayHistoryValue(dtPayHistory[0], strFieldName, strNewValue);

                        // Calls the data layer directly, so clsPayHistoryValidate is not applied
                        // here. On failure a Critical message names the temp row's table, the
                        // mapped field name and the new value.
                        if(!objDALPayHistory.UpdateRow(dtPayHistory[0]))
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Unable to update " + drTempUpdate.strTableName + "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
                        }
                    }
                    else
                    {
                        //********** There is no pay history record for the effective date so create a new one for this sync update ************
                        CreatePayHistoryFromTempUpdateRecord(drTempUpdate, strFieldName, strNewValue, dtPayHistory, ref rlsBLLMessage);
                    }
                }
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        private static void ApplyPayHistoryValue(dstPayHistory.tblPayHistoryRow rdrPayHistory, string strFieldName, string strNewValue)
        {
            switch (strFieldName)
            {
                case "lngFKPayFrequency":
                    rdrPayHistory.lngFKPayFrequency = Int32.Parse(strNewValue);
                    break;
                case "blnSalaried":
                    // "1", "True" or "TRUE" set true. Any other text, such as "0", "yes" or "",
                    // sets false, and a null value throws at the Equals call.
                    rdrPayHistory.blnSalaried = (strNewValue == "1" || strNewValue.Equals("True", StringComparison.OrdinalIgnoreCase));
                    break;
                case "dblPayRate":
                    rdrPayHistory.dblPayRate = System.Convert.ToDouble(strNewValue);
                    break;
                case "dblStdHours":
                    rdrPayHistory.dblStdHours = System.Convert.ToDouble(strNewValue);
                    break;
                case "dblSalary":
                    rdrPayHistory.dblSalary = System.Convert.ToDouble(strNewValue);
                    break;
                default:
                    // Any other field is looked up by name in the row's table. The columns indexer
                    // returns null for an unknown name, in which case the value is silently
                    // dropped. Otherwise Convert.ChangeType turns the string into the column's
                    // type, for example "12" into 12 for an Int32 column.
                    System.Data.DataColumn dcField = rdrPayHistory.Table.Columns[strFieldName];
                    if (dcField != null)
                    {
                        rdrPayHistory[dcField] = System.Convert.ChangeType(strNewValue, dcField.DataType);
                    }
                    break;
            }
        }

        /// <summary>
        /// Renames only the employee's pay frequency column to its pay history name and leaves
        /// every other value, null included, as it was.
        /// </summary>
        public static void ReturnPayHistoryFieldName(ref string strFieldName)
        {
            try
            {
                strFieldName = (strFieldName == "lngFKLUPayFrequency") ? "lngFKPayFrequency" : strFieldName;
            }
            catch (Exception e)
            {
                throw (e);
            }
        }

        /// <summary>
        /// Builds and saves a fresh pay history row for a sync update that had no matching row.
        /// NewRow only creates a row shaped like dtPayHistory and does not add it to that table.
        /// SaveRow's result and new key are not reflected in the return value, which stays false
        /// whenever the method completes.
        /// </summary>
        public static bool CreatePayHistoryFromTempUpdateRecord(dstTempUpdate.tblTempUpdateRow drTempUpdate, string strFieldName, string strNewValue, dstPayHistory.tblPayHistoryDataTable dtPayHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            dstPayHistory.tblPayHistoryRow drNew;
            clsPayHistory objPayHistory = new clsPayHistory();
            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            bool blnReturn = false;
            Int32 intNewPKPayHistory = 0;

            try
            {
                //************ Create and default a new table row *****************
                drNew = (dstPayHistory.tblPayHistoryRow)dtPayHistory.NewRow();
                // Defaults must be applied before the fields below, otherwise columns that this
                // sync does not touch would keep whatever NewRow gave them rather than the zero
                // values from SetRowDefaults.
                objPayHistory.SetRowDefaults(ref drNew);

                // Stores dtmCreated with its time of day, whereas
                // SavePayHistoryFromTempUpdateRecord searches on the date alone.
                drNew.dtmStartDate = drTempUpdate.dtmCreated;

                //************ Get Employee associate with data temp record ***************
                //************ If it is not found employee may still be active in ASPPWeb, just not merged ************
                if(objEmployee.GetRowsByWPKEmployee((int)drTempUpdate.lngWebPrimaryKey, ref dtEmployee))
                {
                    // Seeds the pay frequency from the employee record so the new row carries it
                    // even when another field is being synced. If the employee is not found,
                    // lngFKEmployee and lngFKPayFrequency stay at 0 from the defaults.
                    drNew.lngFKPayFrequency = dtEmployee[0].lngFKLUPayFrequency;
                    drNew.lngFKEmployee = dtEmployee[0].lngPKEmployee;
                }

                //************* Now apply the new employee value ***********************
                //************* Remember that only Employee fields that are linked to Pay Hist are relevant here **********
                switch (drTempUpdate.strFieldName)
                {
                    // The switch reads the temp row's own field name, so the cases use employee
                    // column names. This parse throws FormatException on non-integer text, which
                    // leaves the method through the catch and rethrow before anything is saved.
                    case "lngFKLUPayFrequency":
                        drNew.lngFKPayFrequency = Int32.Parse(strNewValue);
                        break;
                    case "blnSalaried":
                        // "1" or any casing of "True" gives true, the same as
                        // ApplyPayHistoryValue.
                        drNew.blnSalaried = (strNewValue == "1" || strNewValue.Equals("True", StringComparison.OrdinalIgnoreCase));
                        break;
                    case "dblPayRate":
                        // clsMath.IsNumber screens the text first. Non-numeric input leaves the
                        // amount at its 0.00 default instead of throwing, and the row is still
                        // saved.
                        if (clsMath.IsNumber(strNewValue))
                        {
                            drNew.dblPayRate = System.Convert.ToDouble(strNewValue);
                        }
                        break;
                    case "dblStdHours":
                        if (clsMath.IsNumber(strNewValue))
                        {
                            drNew.dblStdHours = System.Convert.ToDouble(strNewValue);
                        }
                        break;
                    case "dblSalary":
                        if (clsMath.IsNumber(strNewValue))
                        {
                            drNew.dblSalary = System.Convert.ToDouble(strNewValue);
                        }
                        break;
                    default:
                        break;
                }

                // SaveRow inserts when lngPKPayHistory is not positive. SetRowDefaults does not
                // set that key, so whether an insert happens depends on the value NewRow gave it.
                // The new key, if any, lands in intNewPKPayHistory.
                objPayHistory.SaveRow(drNew, ref intNewPKPayHistory, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }


        /// <summary>
        /// Static pass-through to the data layer's employee-and-date query.
        /// SavePayHistoryFromTempUpdateRecord treats a true result as meaning rdtPayHistory holds a
        /// row at index 0.
        /// </summary>
        public static bool GetRowsByFKEmployeeAndDate(int vintFK, DateTime vdtmStartDate, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.SelectRowsByFKEmployeeAndDate(vintFK, vdtmStartDate, ref rdtPayHistory);
            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        #endregion

        #region ####### Shared ########

        /// <summary>
        /// Sets both foreign keys and lngCalculationType to 0, blnSalaried to false, the three
        /// amounts to 0.00, and the start date to clsDefaultColumnValues.dtm_DEFAULT_VALUE. The
        /// primary key is left untouched, and the row object passed in is changed in place.
        /// </summary>
        public bool SetRowDefaults(ref dstPayHistory.tblPayHistoryRow rdrPayHistory)
        {
            bool blnReturn = true;
      
            try
            {
                rdrPayHistory.lngFKEmployee = 0;
                rdrPayHistory.lngFKPayFrequency = 0;
                rdrPayHistory.dtmStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPayHistory.blnSalaried = false;
                rdrPayHistory.dblPayRate = 0.00;
                rdrPayHistory.dblStdHours = 0.00;
                rdrPayHistory.dblSalary = 0.00;
                rdrPayHistory.lngCalculationType = 0;
            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        #endregion

        #region ####### Select Rows #######

        /// <summary>
        /// Fills rdtPayHistory with the row whose primary key is vintPK and returns the data
        /// layer's result.
        /// </summary>
        public bool GetPayHistoryRow(int vintPK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.SelectRow(vintPK, ref rdtPayHistory);

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Calls the data layer's SelectRows, which takes no filter, to fill rdtPayHistory.
        /// </summary>
        public bool GetPayHistoryRows(ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.SelectRows(ref rdtPayHistory);

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }
        #endregion

        #region ######## Delete Rows ########

        /// <summary>
        /// Deletes by primary key through the data layer. No validation or message list is
        /// involved.
        /// </summary>
        public bool DeletePayHistoryRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Calls the data layer's DeleteRows, which takes no key or filter argument.
        /// </summary>
        public bool DeletePayHistoryRows()
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.DeleteRows();

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }
        #endregion

        #region ###### Insert/Update/Save ##########

        /// <summary>
        /// Validates before writing. If validation fails, the method returns false without touching
        /// the database, leaves rintPKRowJustInserted as it was, and relies on the validator to
        /// have put any reasons in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate objPayHistoryValidate = new clsPayHistoryValidate();
            try
            {
                //******************* Validate ***********
                if (objPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Same validate-then-insert order as the overload above. The caller's connection and
        /// transaction are handed to the data layer unchanged so the insert can run inside them.
        /// </summary>
        public bool InsertRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate objPayHistoryValidate = new clsPayHistoryValidate();
            try
            {
                //******************* Validate ***********
                if (objPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Validates first and returns false without calling the data layer when validation fails.
        /// </summary>
        public bool UpdateRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate objPayHistoryValidate = new clsPayHistoryValidate();
            try
            {
                //******************* Validate ***********
                if (objPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayHistory.UpdateRow(vdrPayHistory);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Transactional form of UpdateRow. Validation runs outside the data layer, and the
        /// connection and transaction are passed through unchanged.
        /// </summary>
        public bool UpdateRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate objPayHistoryValidate = new clsPayHistoryValidate();
            try
            {
                //******************* Validate ***********
               if (objPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayHistory.UpdateRow(vdrPayHistory, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Chooses the operation from the primary key without running clsPayHistoryValidate. A key
        /// of 17 updates that row and leaves rintPKRowJustInserted as it was, while 0 or a negative
        /// key inserts and receives the new key from the data layer.
        /// </summary>
        public bool SaveRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                if (vdrPayHistory.lngPKPayHistory > 0)
                {
                    blnReturn = objDALPayHistory.UpdateRow(vdrPayHistory);
                }
                else
                {
                    blnReturn = objDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Same key test as the SaveRow above, with the caller's connection and transaction passed
        /// to whichever data-layer call is chosen.
        /// </summary>
        public bool SaveRow(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                if (vdrPayHistory.lngPKPayHistory > 0)
                {
                    blnReturn = objDALPayHistory.UpdateRow(vdrPayHistory, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        #endregion

        #region ##### Select By Foreign Key #######

        /// <summary>
        /// Fills rdtPayHistory with the rows for one employee key via SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.SelectByFKEmployee(vintFK, ref rdtPayHistory);
            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Fills rdtPayHistory via SelectByFKPayFrequency for the given pay frequency key.
        /// </summary>
        public bool GetRowsByFKPayFrequency(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.SelectByFKPayFrequency(vintFK, ref rdtPayHistory);
            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        #endregion

        #region ######### Delete By Foreign Key #########

        /// <summary>
        /// Delegates deletion of rows for one employee key to the data layer and returns its
        /// result.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        /// <summary>
        /// Delegates deletion of rows for one pay frequency key to the data layer and returns its
        /// result.
        /// </summary>
        public bool DeleteRowsByFKPayFrequency(int vintFK)
        {
            bool blnReturn = true;
            clsDALPayHistory objDALPayHistory = new clsDALPayHistory();

            try
            {
                blnReturn = objDALPayHistory.DeleteByFKPayFrequency(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }

        #endregion
    }
}
