/*
 * Manages pay history rows (pay frequency, salaried flag, rate, standard hours, salary and start
 * date per employee) above the clsDALPayHistory data layer. Reads and deletes pass straight
 * through to that layer. InsertRow and UpdateRow run clsPayHistoryValidate first, while SaveRow
 * chooses insert or update from the primary key and skips validation. Overloads that take a
 * SqlConnection and SqlTransaction let a caller include the write in its own transaction. Rows are
 * also built from employee rows and from temp update records, and the pay for one period is
 * derived from the row in effect at the employee's latest pay date. No method handles exceptions;
 * every catch rethrows to the caller.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using GalneRen.Payroll;
using Payroll = GalneRen.Payroll;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so each call is independent. Methods that need the data layer, validator or
    /// other business classes create their own instances per call.
    /// </summary>
    public class clsPayHistory
    {
        #region Public Methods
        /// <summary>
        /// Resets a row to neutral values: zero keys and amounts, not salaried, and the shared
        /// default date as start date. The caller then overwrites the fields it knows. It returns
        /// true whenever no setter throws.
        /// </summary>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow rdrPayHistory)
        {
            try
            {
                rdrPayHistory.lngFKEmployee = 0;
                rdrPayHistory.lngFKPayFrequency = 0;
                // The start date uses the library's default column date rather than
                // DateTime.MinValue, so later comparisons against that constant treat the row as
                // having no real start date.
                rdrPayHistory.dtmStartDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPayHistory.blnSalaried = false;
                rdrPayHistory.dblPayRate = 0;
                rdrPayHistory.dblStdHours = 0;
                rdrPayHistory.dblSalary = 0;
                rdrPayHistory.lngCalculationType = 0;

                return true;
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Fills rdtPayHistory with the row whose key is vintPK. The boolean comes straight from
        /// clsDALPayHistory.SelectRow.
        /// </summary>
        public bool GetPayHistoryRow(int vintPK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.SelectRow(vintPK, ref rdtPayHistory);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Loads every pay history row into rdtPayHistory through the data layer.
        /// </summary>
        public bool GetPayHistoryRows(ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.SelectRows(ref rdtPayHistory);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }

        /// <summary>
        /// Deletes one row by primary key and returns the data layer's result.
        /// </summary>
        public bool DeletePayHistoryRow(int vintPK)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.DeleteRow(vintPK);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Deletes all pay history rows through clsDALPayHistory.DeleteRows, with no filter applied
        /// here.
        /// </summary>
        public bool DeletePayHistoryRows()
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.DeleteRows();
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Validates before inserting. On failure the validator's messages are added to
        /// rlsBLLMessage and false is returned without touching the database. On success the new
        /// key comes back in rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate clsPayHistoryValidate = new clsPayHistoryValidate();

            try
            {

                if (clsPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    return clsDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted);
                }
                else
                {
                    return false;
                }
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Same as the insert above, but runs on the caller's connection and transaction.
        /// Committing or rolling back stays the caller's job.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate clsPayHistoryValidate = new clsPayHistoryValidate();

            try
            {

                if (clsPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    return clsDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    return false;
                }
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Validates, then updates the row identified by the key already in vdrPayHistory. A failed
        /// validation returns false and leaves its messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow vdrPayHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate clsPayHistoryValidate = new clsPayHistoryValidate();
            try
            {
                if (clsPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    return clsDALPayHistory.UpdateRow(vdrPayHistory);
                }
                else
                {
                    return false;
                }
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Transactional form of UpdateRow. The caller's connection and transaction are passed by
        /// ref to the data layer.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow vdrPayHistory, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            clsPayHistoryValidate clsPayHistoryValidate = new clsPayHistoryValidate();
            try
            {
                if (clsPayHistoryValidate.ValidatePayHistory(vdrPayHistory, ref rlsBLLMessage))
                {
                    return clsDALPayHistory.UpdateRow(vdrPayHistory, ref rcnn, ref rtrn);
                }
                else
                {
                    return false;
                }
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Upserts without validation. A key above zero means update and anything else means
        /// insert. rlsBLLMessage is never written here, so callers that need checks must use
        /// InsertRow or UpdateRow.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool Result = true;
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {

                // Rows built with NewRow and not yet saved are expected to carry a key of zero or
                // less, which sends them to the insert branch.
                if (vdrPayHistory.lngPKPayHistory > 0)
                {
                    Result = clsDALPayHistory.UpdateRow(vdrPayHistory);
                }
                else
                {
                    Result = clsDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException eD)
            {
                Result = false;
                throw eD;
            }
            catch (Exception eE)
            {
                Result = false;
                throw eE;
            }
            return Result;
        }
        /// <summary>
        /// Transactional twin of SaveRow, with the same key test and the same lack of validation.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow vdrPayHistory, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool Result = true;
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {

                if (vdrPayHistory.lngPKPayHistory > 0)
                {
                    Result = clsDALPayHistory.UpdateRow(vdrPayHistory, ref rcnn, ref rtrn);
                }
                else
                {
                    Result = clsDALPayHistory.InsertRow(vdrPayHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException eD)
            {
                Result = false;
                throw eD;
            }
            catch (Exception eE)
            {
                Result = false;
                throw eE;
            }
            return Result;
        }
       /// <summary>
       /// Loads all rows for one employee key into rdtPayHistory.
       /// </summary>
       public bool GetRowsByFKEmployee(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory) 
       { 
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.SelectByFKEmployee(vintFK, ref rdtPayHistory);
            }
            catch (SqlException eSE)
            { 
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
       /// <summary>
       /// Loads all rows that reference the given pay frequency key.
       /// </summary>
       public bool GetRowsByFKPayFrequency(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
       {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.SelectByFKPayFrequency(vintFK, ref rdtPayHistory);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
       /// <summary>
       /// Deletes every history row of one employee, for example before the employee itself is
       /// removed.
       /// </summary>
       public bool DeleteRowsByFKEmployee(int vintFK) 
       { 
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory(); 
            try 
            { 
               return clsDALPayHistory.DeleteByFKEmployee(vintFK); 
            } 
            catch (SqlException eSE)
            { 
                throw eSE;
            } 
            catch (Exception eE) 
            { 
                throw eE; 
            } 
        }
       /// <summary>
       /// Deletes every row that references the given pay frequency key.
       /// </summary>
       public bool DeleteRowsByFKPayFrequency(int vintFK) 
       { 
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory(); 
            try 
            { 
               return clsDALPayHistory.DeleteByFKPayFrequency(vintFK); 
            } 
            catch (SqlException eSE)
            { 
                throw eSE;
            } 
            catch (Exception eE) 
            { 
                throw eE; 
            } 
        }

        // CreatePayHistoryRowFromEmployeeDataRow
        public bool CreatePayHistoryRowFromEmployeeDataRow(int intPKEmployee, DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Seeds an employee's first pay history row from the employee record. It copies the
            // pay fields, takes the employee key from intPKEmployee rather than from drEmployee,
            // and saves through SaveRow, so no validation messages are produced.
            bool Result = true;
            int intRowJustAdded = 0;
            clsPayHistory clsPayHistory = new clsPayHistory();
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();

            dstPayHistory.tblPayHistoryRow drNew = (dstPayHistory.tblPayHistoryRow)(dtPayHistory).NewRow();

            drNew.blnSalaried = drEmployee.blnSalaried;
            drNew.dblPayRate = drEmployee.dblPayRate;
            drNew.dblSalary = drEmployee.dblSalary;
            drNew.dblStdHours = drEmployee.dblStdHours;
            // An employee whose creation date is on or before the default column date has no
            // usable date. In that case the row starts at the tax year start constant instead.
            if (drEmployee.dtmCreationDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
            {
                drNew.dtmStartDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
            }
            else
            {
                drNew.dtmStartDate = drEmployee.dtmCreationDate;
            }

            drNew.lngCalculationType = drEmployee.lngCalculationType;
            drNew.lngFKEmployee = intPKEmployee;
            // The employee column is named lngFKLUPayFrequency, while the pay history column is
            // lngFKPayFrequency; both hold the same pay frequency key.
            drNew.lngFKPayFrequency = drEmployee.lngFKLUPayFrequency;

            // The new row's key has not been assigned, so SaveRow is expected to take its insert
            // branch. The inserted key lands in intRowJustAdded and is not returned.
            Result = clsPayHistory.SaveRow(drNew, ref intRowJustAdded, ref rlsBLLMessage);

            return Result;
        }
        /// <summary>
        /// Sets standard hours in bulk for a company and pay frequency. The number of rows changed
        /// is returned through intRowsAffected, and the boolean is the data layer's.
        /// </summary>
        public bool UpdateStdHoursByCompany(int lngFKCompany, int lngFKLUPayFrequency, float dblStdHours, ref int intRowsAffected)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.UpdateStdHoursByCompany(lngFKCompany, lngFKLUPayFrequency, dblStdHours,
                    ref intRowsAffected);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Fills rdtPayHistory with the employee's most recent row as chosen by the data layer.
        /// CreatePayHistoryFromTempUpdateRecord reads only index 0 of the result.
        /// </summary>
        public bool GetMostRecentEmployeePayHistory(int vintFK, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.SelectMostRecentByFKEmployee(vintFK, ref rdtPayHistory);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Tells whether an employee column is mirrored in pay history. The answer is true only for
        /// table tblEmployee and exactly one of the five names below. The comparisons are ordinal
        /// and case sensitive, so "dblpayrate" returns false.
        /// </summary>
        public static bool IsPayHistoryFieldLinkedToEmployee(string strTableName, string strFieldName)
        {
            bool blnResult = false;
            try
            {
                if (strTableName == "tblEmployee")
                {
                    //tblEmployee.lngFKLUPayFrequency
                    //tblEmployee.blnSalaried
                    //tblEmployee.dblPayRate
                    //tblEmployee.dblStdHours
                    //tblEmployee.dblSalary
                    switch (strFieldName)
                    {
                        case "lngFKLUPayFrequency":
                        case "blnSalaried":
                        case "dblPayRate":
                        case "dblStdHours":
                        case "dblSalary":
                            blnResult = true;
                            break;
                    }
                }

                return blnResult;
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Applies one pending change from a temp update record to pay history. It finds the
        /// employee by the record's web key, then looks for a history row for that employee on the
        /// record's creation day. If one exists, that row is updated in place through dynamic SQL.
        /// If none exists, a new dated row is created. Rejections are reported as Critical messages
        /// rather than exceptions.
        /// </summary>
        public static bool SavePayHistoryFromTempUpdateRecord(dstTempUpdate.tblTempUpdateRow drTempUpdate, string strFieldName, string strNewValue, ref string strSQL, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = false;
            clsDALDynamicSQL clsDALDynamicSQL = new clsDALDynamicSQL();
            clsPayHistory clsPayHistory = new clsPayHistory();
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            dstPayHistory.tblPayHistoryRow drPayHistory = (dstPayHistory.tblPayHistoryRow)(dtPayHistory).NewRow();
            DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
            clsEmployee clsEmployee = new clsEmployee();

            try
            {
                // When no employee matches the web key, nothing further happens and no message is
                // added.
                if (clsEmployee.GetRowsByWPKEmployee(drTempUpdate.lngWebPrimaryKey, ref dtEmployee))
                {
                    // Formatting dtmCreated as a short date and parsing it back drops the time of
                    // day, so the lookup matches by calendar day. Both steps use the current
                    // culture.
                    if (GetRowsByFKEmployeeAndDate(dtEmployee[0].lngPKEmployee, DateTime.Parse(drTempUpdate.dtmCreated.ToShortDateString()), ref dtPayHistory))
                    {
                        // Refuses fields that are not mirrored from the employee, and values that
                        // are neither empty, numeric nor boolean. For example, "abc" for
                        // dblPayRate is refused with a message, while "12.5" passes.
                        if (!IsPayHistoryFieldLinkedToEmployee("tblEmployee", strFieldName) || !IsPayHistoryFieldValue(strNewValue))
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Unable to update " + drTempUpdate.strTableName + "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
                        }
                        else
                        {
                            // The name must be mapped before the SQL is built, because pay history
                            // stores the frequency key as lngFKPayFrequency. A later failure
                            // message therefore shows the mapped name.
                            ReturnPayHistoryFieldName(ref strFieldName);
                            // Builds an update for only the first matching row of that day. The
                            // key column is given as "lngPK" and the value type comes from the
                            // temp record's strDataType.
                            strSQL = GalneRen.Generic.clsString.GetUpdateString("tblPayHistory", strFieldName, strNewValue, (long)dtPayHistory[0].lngPKPayHistory, drTempUpdate.strDataType, "lngPK");
                            // The generated statement and the raw value both go to
                            // clsDALDynamicSQL. A false result becomes a Critical message, not an
                            // exception.
                            if (!clsDALDynamicSQL.UpdateRow(strSQL, strNewValue))
                            {
                                rlsBLLMessage.Add(new clsBLLMessage("Unable to update " + drTempUpdate.strTableName + "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
                            }
                        }
                    }
                    else
                    {
                        // No row exists for that day, so a new row is started from the employee's
                        // latest history and dated at dtmCreated. The field name here is still
                        // unmapped.
                        clsPayHistory.CreatePayHistoryFromTempUpdateRecord(drTempUpdate, strFieldName, strNewValue, dtPayHistory, dtEmployee, ref rlsBLLMessage);
                    }
                }
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }
            return blnResult;
        }
        /// <summary>
        /// Accepts null or empty, any value double.TryParse reads with NumberStyles.Float in the
        /// invariant culture, or "true"/"false" in any casing. "1" and "1e3" pass as numbers.
        /// "1,000" fails because thousands separators are not in that style, and "12,5" fails
        /// because the invariant culture's decimal point is ".".
        /// </summary>
        private static bool IsPayHistoryFieldValue(string strValue)
        {
            double dblValue;
            bool blnValue;
            return string.IsNullOrEmpty(strValue) ||
                   double.TryParse(strValue, NumberStyles.Float, CultureInfo.InvariantCulture, out dblValue) ||
                   bool.TryParse(strValue, out blnValue);
        }
        /// <summary>
        /// Converts the employee column name for pay frequency into the pay history column name.
        /// Every other name is left unchanged, so it is safe to call for any field.
        /// </summary>
        public static void ReturnPayHistoryFieldName(ref string strFieldName)
        {
            try
            {
                strFieldName = strFieldName == "lngFKLUPayFrequency" ? "lngFKPayFrequency" : strFieldName;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Creates a new history row that starts when the temp update was created. It begins from
        /// the employee's most recent row, or from defaults when there is none, applies the single
        /// changed field to a copy, and inserts the copy through SaveRow.
        /// </summary>
        public bool CreatePayHistoryFromTempUpdateRecord(dstTempUpdate.tblTempUpdateRow drTempUpdate, string strFieldName, string strNewValue, dstPayHistory.tblPayHistoryDataTable dtPayHistory, DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This placeholder row is replaced in both branches below. SetDefaultPayHistoryRecord
            // receives it by ref and swaps in a fresh row.
            dstPayHistory.tblPayHistoryRow drPayHistory = (dstPayHistory.tblPayHistoryRow)(dtPayHistory).NewRow();
            clsPayHistory clsPayHistory = new clsPayHistory();
            clsEmployee clsEmployee = new clsEmployee();
            bool blnResult = false;
            int intNewRowPK = 0;


            try
            {
                // GetMostRecentEmployeePayHistory reloads dtPayHistory with the latest row. The
                // emptiness of the table passed in from SavePayHistoryFromTempUpdateRecord does
                // not matter here.
                if (!clsPayHistory.GetMostRecentEmployeePayHistory(dtEmployee[0].lngPKEmployee, ref dtPayHistory))
                {
                    SetDefaultPayHistoryRecord(drTempUpdate.lngWebPrimaryKey, dtEmployee, ref drPayHistory);
                }
                else
                {
                    // In this branch drPayHistory is the fetched row itself. The start date
                    // assignment below therefore also changes that row in dtPayHistory, but only
                    // the copy is saved.
                    drPayHistory = dtPayHistory[0];
                }
                // Unlike the day lookup in SavePayHistoryFromTempUpdateRecord, the full timestamp
                // is kept here, time of day included.
                drPayHistory.dtmStartDate = drTempUpdate.dtmCreated;
                // The field name is read from the temp record's own strFieldName, not from the
                // strFieldName parameter.
                dstPayHistory.tblPayHistoryRow drNew = GetNewPayHistoryRow(drTempUpdate.strFieldName, strNewValue, drPayHistory);

                // The copy has no lngPK columns, so it is saved as a new row rather than as an
                // update of the row it came from.
                clsPayHistory.SaveRow(drNew, ref intNewRowPK, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }
            return blnResult;
        }
        /// <summary>
        /// Returns a detached copy of drPayHistory without its key columns, with the one named
        /// field replaced by strNewValue. Unknown field names return the copy unchanged.
        /// </summary>
        private dstPayHistory.tblPayHistoryRow GetNewPayHistoryRow(string strFieldName, string strNewValue, dstPayHistory.tblPayHistoryRow drPayHistory)
        {
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            dstPayHistory.tblPayHistoryRow drPayHistoryReturn = GetNewDataRowFromOldRow(drPayHistory);
            switch (strFieldName)
            {
                case "lngFKLUPayFrequency":
                    {
                        Payroll.Enums.PayFrequency enmOlf = default(Payroll.Enums.PayFrequency);
                        Payroll.Enums.PayFrequency enmNew = default(Payroll.Enums.PayFrequency);
                        // Old and new frequencies are resolved to enums through the lookup table.
                        // int.Parse throws a FormatException for a value that is not a whole
                        // number, so bad input for this field surfaces as an exception.
                        clsLUPayFrequency.GetEnumFromPK(ref enmOlf, drPayHistoryReturn.lngFKPayFrequency);
                        clsLUPayFrequency.GetEnumFromPK(ref enmNew, int.Parse(strNewValue));

                        // Only the frequency key changes. Rate, salary and hours keep their
                        // values, and positive ones are rounded.
                        drPayHistoryReturn.lngFKPayFrequency = int.Parse(strNewValue);
                        if (drPayHistoryReturn.dblPayRate > 0)
                        {
                            // Rates keep four decimals, so 12.345678 becomes 12.3457. Salary and
                            // hours below keep two, so 37.456 becomes 37.46. Zero and negative
                            // values skip rounding.
                            drPayHistoryReturn.dblPayRate = Math.Round(drPayHistoryReturn.dblPayRate, 4);
                        }
                        if (drPayHistoryReturn.dblSalary > 0)
                        {
                            drPayHistoryReturn.dblSalary = Math.Round(drPayHistoryReturn.dblSalary, 2);
                        }
                        if (drPayHistoryReturn.dblStdHours > 0)
                        {
                            drPayHistoryReturn.dblStdHours = Math.Round(drPayHistoryReturn.dblStdHours, 2);
                        }

                        break;
                    }
                case "blnSalaried":
                    {
                        // "1" or any casing of "True" sets the employee as salaried, as the update
                        // of an existing row stores it. Any other value sets not salaried.
                        drPayHistoryReturn.blnSalaried = strNewValue == "1" || string.Equals(strNewValue, "True", StringComparison.OrdinalIgnoreCase);

                        break;
                    }
                // A value clsMath.IsNumber rejects leaves the copied rate unchanged and raises no
                // message.
                case "dblPayRate":
                    {
                        if (clsMath.IsNumber(strNewValue))
                        {
                            drPayHistoryReturn.dblPayRate = Convert.ToDouble(strNewValue);
                        }

                        break;
                    }
                // Hours follow the same rule: a non-numeric value keeps the old hours.
                case "dblStdHours":
                    {
                        if (clsMath.IsNumber(strNewValue))
                        {
                            drPayHistoryReturn.dblStdHours = Convert.ToDouble(strNewValue);
                        }
                        break;
                    }
                case "dblSalary":
                    {
                        if (clsMath.IsNumber(strNewValue))
                        {
                            drPayHistoryReturn.dblSalary = Convert.ToDouble(strNewValue);
                        }

                        break;
                    }
            }
            return drPayHistoryReturn;
        }

        /// <summary>
        /// Copies one row's values into a new detached row of a fresh table. Keys are left out so
        /// the copy can be inserted as a new record.
        /// </summary>
        private dstPayHistory.tblPayHistoryRow GetNewDataRowFromOldRow(DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow drOldRow)
        {
            dstPayHistory.tblPayHistoryDataTable dtNew = new dstPayHistory.tblPayHistoryDataTable();
            dstPayHistory.tblPayHistoryRow drNew = (dstPayHistory.tblPayHistoryRow)(dtNew).NewRow();

            foreach (DataColumn column in drOldRow.Table.Columns)
            {
                #region Exclude Certain Columns
                // "lngPK" is matched case-sensitively, while "ROWNUM" is matched in any case
                // through ToUpper. Both tests are prefix tests, so a column such as lngPKOther is
                // also skipped.
                if (column.ColumnName.StartsWith("lngPK") ||
                    column.ColumnName.ToUpper().StartsWith("ROWNUM"))
                {
                    continue;
                }
                #endregion
                #region Copy Data To New Row
                // Both rows share the typed table schema. This check only matters if drOldRow
                // comes from a table with extra columns, which are then ignored.
                if (drNew.Table.Columns.Contains(column.ColumnName))
                {
                    drNew[column.ColumnName] = drOldRow[column.ColumnName];
                }
                #endregion
            }
            return drNew;
        }
        /// <summary>
        /// True only for a move from Weekly, 2Weekly or 4Weekly to Monthly. Any other pair, Monthly
        /// to Monthly included, is false.
        /// </summary>
        private bool IsPayFrequencyChangeFromWeeklyToMonthly(Payroll.Enums.PayFrequency enmOldPayFrequency, Payroll.Enums.PayFrequency enmNewPayFrequency)
        {
            if ((enmOldPayFrequency == Payroll.Enums.PayFrequency.PayFrequencyWeekly ||
                 enmOldPayFrequency == Payroll.Enums.PayFrequency.PayFrequency2Weekly ||
                 enmOldPayFrequency == Payroll.Enums.PayFrequency.PayFrequency4Weekly) &&
                (enmNewPayFrequency == Payroll.Enums.PayFrequency.PayFrequencyMonthly))
            {
                return true;
            }
            else
            {
                return false;
            }
        }
        /// <summary>
        /// Mirror of the check above: true only when Monthly becomes one of the three weekly-based
        /// frequencies.
        /// </summary>
        private bool IsPayFrequencyChangeFromMonthlyToWeekly(Payroll.Enums.PayFrequency enmOldPayFrequency, Payroll.Enums.PayFrequency enmNewPayFrequency)
        {
            if ((enmOldPayFrequency == Payroll.Enums.PayFrequency.PayFrequencyMonthly) &&
                (enmNewPayFrequency == Payroll.Enums.PayFrequency.PayFrequencyWeekly ||
                  enmNewPayFrequency == Payroll.Enums.PayFrequency.PayFrequency2Weekly ||
                  enmNewPayFrequency == Payroll.Enums.PayFrequency.PayFrequency4Weekly))
            {
                return true;
            }
            else
            {
                return false;
            }
        }
        /// <summary>
        /// Groups Weekly, 2Weekly and 4Weekly as weekly-based. Monthly and any other frequency
        /// return false.
        /// </summary>
        private bool IsPayFrequencyWeekly(Payroll.Enums.PayFrequency enmPayFrequency)
        {
            if (enmPayFrequency == Payroll.Enums.PayFrequency.PayFrequencyWeekly ||
                 enmPayFrequency == Payroll.Enums.PayFrequency.PayFrequency2Weekly ||
                 enmPayFrequency == Payroll.Enums.PayFrequency.PayFrequency4Weekly)
            {
                return true;
            }
            else
            {
                return false;
            }
        }
        /// <summary>
        /// Gives drPayHistory a brand new row from a fresh table, with defaults from
        /// SetRowDefaults. If the employee is found by web key, it also fills the employee key and
        /// the employee's current pay frequency. The ref assignment discards whatever row the
        /// caller passed in.
        /// </summary>
        private void SetDefaultPayHistoryRecord(int intWPKEmployee, DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtEmployee, ref dstPayHistory.tblPayHistoryRow drPayHistory)
        {
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();
            drPayHistory = (dstPayHistory.tblPayHistoryRow)(dtPayHistory).NewRow();
            clsPayHistory clsPayHistory = new clsPayHistory();
            clsEmployee clsEmployee = new clsEmployee();

            clsPayHistory.SetRowDefaults(ref drPayHistory);
            // GetRowsByWPKEmployee reloads dtEmployee, the same table object the caller holds. If
            // the lookup fails, the row keeps employee key 0 and frequency 0.
            if (clsEmployee.GetRowsByWPKEmployee(intWPKEmployee, ref dtEmployee))
            {
                drPayHistory.lngFKPayFrequency = dtEmployee[0].lngFKLUPayFrequency;
                drPayHistory.lngFKEmployee = dtEmployee[0].lngPKEmployee;
            }

        }
        /// <summary>
        /// Static wrapper used by SavePayHistoryFromTempUpdateRecord. How vdtmStartDate is matched,
        /// by exact value or by day, is decided by clsDALPayHistory.SelectRowsByFKEmployeeAndDate.
        /// </summary>
        public static bool GetRowsByFKEmployeeAndDate(int vintFK, DateTime vdtmStartDate, ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool blnResult = true;
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            try
            {
                return clsDALPayHistory.SelectRowsByFKEmployeeAndDate(vintFK, vdtmStartDate, ref rdtPayHistory);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
        }
        /// <summary>
        /// Finds the history row that applied on the employee's latest pay date. It loads that pay
        /// record into drPay, then picks the history row in effect on its dtmPayDate.
        /// </summary>
        public bool GetCurrentEmployeePayHistory(int intFKEmployee, ref DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow drPayHistory)
        {
            bool blnResult = true;
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            DORVAVO.Datasets.Standard.dstPay.tblPayDataTable dtPay = new DORVAVO.Datasets.Standard.dstPay.tblPayDataTable();
            DORVAVO.Datasets.Standard.dstPay.tblPayRow drPay;
            clsPay clsPay = new clsPay();
            try
            {
                drPay = (DORVAVO.Datasets.Standard.dstPay.tblPayRow)(dtPay).NewRow();
                // The boolean result of this lookup is not checked. drPay is read next whether or
                // not a pay record was found.
                clsPay.GetLatestPayRecordByFKEmployee(intFKEmployee, ref drPay);
                blnResult = GetFirstPayHistoryBeforePayDateForEmployee(intFKEmployee, drPay.dtmPayDate, ref drPayHistory);
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
            return blnResult;
        }
        /// <summary>
        /// Returns the history row with the latest start date on or before dtmPayDate. For start
        /// dates of day 10 and day 40 and a pay date of day 30, the day 10 row is chosen. When
        /// nothing qualifies, false is returned and rdrPayHistory is left as passed.
        /// </summary>
        public bool GetFirstPayHistoryBeforePayDateForEmployee(int intFKEmployee, DateTime dtmPayDate, ref DORVAVO.Datasets.Standard.dstPayHistory.tblPayHistoryRow rdrPayHistory)
        {
            bool blnResult = false;
            clsDALPayHistory clsDALPayHistory = new clsDALPayHistory();
            dstPayHistory.tblPayHistoryDataTable dt = new dstPayHistory.tblPayHistoryDataTable();
            DateTime dtmLatest = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            try
            {
                clsDALPayHistory.SelectByFKEmployee(intFKEmployee, ref dt);
                // A single row is returned even if it starts after dtmPayDate. The date rule
                // applies only when there are zero or two or more rows.
                if (dt.Rows.Count == 1)
                {
                    rdrPayHistory = dt[0];
                    blnResult = true;
                }
                else
                {
                    foreach (dstPayHistory.tblPayHistoryRow dr in dt)
                    {
                        // dtmLatest starts at the default column date and the test is strictly
                        // greater than it. Rows whose start date is on or before that default are
                        // never chosen, and on equal start dates the first row in table order
                        // wins.
                        if ((dr.dtmStartDate <= dtmPayDate) && (dr.dtmStartDate > dtmLatest))
                        {
                            dtmLatest = dr.dtmStartDate;
                            rdrPayHistory = dr;
                            blnResult = true;
                        }
                    }
                }
            }
            catch (SqlException eSE)
            {
                throw eSE;
            }
            catch (Exception eE)
            {
                throw eE;
            }
            return blnResult;
        }
        /// <summary>
        /// Estimates one period's pay from the row in effect at the latest pay date.
        /// enmPayFrequency is set by ref to that row's frequency. Zero is returned when no row is
        /// found.
        /// </summary>
        public static double GetCurrentPayForPeriodFromPayHistory(int intFKEmployee, ref Payroll.Enums.PayFrequency enmPayFrequency)
        {
            clsPayHistory clsPayHistory = new clsPayHistory();
            dstPayHistory.tblPayHistoryDataTable dt = new dstPayHistory.tblPayHistoryDataTable();
            dstPayHistory.tblPayHistoryRow dr = (dstPayHistory.tblPayHistoryRow)(dt).NewRow();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            double pay = 0;

            try
            {
                if (clsPayHistory.GetCurrentEmployeePayHistory(intFKEmployee, ref dr))
                {
                    clsLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, dr.lngFKPayFrequency);
                    if (dr.blnSalaried)
                    {
                        // Salaried monthly pay is the salary divided by 12, so 24000 gives 2000.
                        // Weekly, 4-weekly and every other frequency return dblSalary unchanged.
                        switch (enmPayFrequency)
                        {
                            case Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                                pay = dr.dblSalary / 12;
                                break;
                            case Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                            case Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                            default:
                                pay = dr.dblSalary;
                                break;
                        }
                    }
                    else
                    {
                        // Hourly pay is rate times standard hours, so 10 times 40 gives 400. Only
                        // Monthly divides by 12, giving about 33.33, and every other frequency
                        // returns 400.
                        pay = dr.dblPayRate * dr.dblStdHours;
                        switch (enmPayFrequency)
                        {
                            case Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                                pay = pay / 12;
                                break;
                        }
                    }
                }
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
            return pay;
        }
        #endregion

        private static void ApplyPayHistoryValue(dstPayHistory.tblPayHistoryRow rdrPayHistory, string strFieldName, string strNewValue)
        {
            switch (strFieldName)
            {
                case "lngFKPayFrequency":
                    rdrPayHistory.lngFKPayFrequency = Int32.Parse(strNewValue);
                    break;
                case "blnSalaried":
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
                    // For any other name, DataColumnCollection returns null when the column does
                    // not exist, so unknown names are ignored. Known columns get the text
                    // converted to their type by Convert.ChangeType, which throws if the
                    // conversion fails.
                    System.Data.DataColumn dcField = rdrPayHistory.Table.Columns[strFieldName];
                    if (dcField != null)
                    {
                        rdrPayHistory[dcField] = System.Convert.ChangeType(strNewValue, dcField.DataType);
                    }
                    break;
            }
        }
    }
}
