/*
 * Fills a SqlCommand's parameter collection from one tblActivity row so that a stored-procedure
 * call can insert or update it. Each column is tested with IsNull on the row. A null column gets a
 * fixed fallback instead of DBNull: 0 for ints, an empty string for text, false for the bit, 0d
 * for floats and clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. So no parameter is ever sent
 * as NULL. The caller owns the command: it sets the command type, text and connection, calls
 * SetParameter once, then executes.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so a fresh instance per call behaves the same as a shared one.
    /// </summary>
    internal class clsDALActivityParameter
    {
        /// <summary>
        /// Appends one named parameter per column to rcmd in place, so the command should reach it
        /// with no parameters of these names already added. When it returns, the result is true;
        /// any exception is rethrown, so a caller sees a failure as an exception rather than as
        /// false.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstActivity.tblActivityRow vdrActivity, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnReturn = true;
            try
            {
                // Only Update commands get @lngPK, taken from lngPKActivity. Insert commands go
                // without a key parameter, so the two operations differ by exactly this one
                // parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrActivity.lngPKActivity;
                }

                // IsNull is checked by column name before the typed property is read, because
                // reading a null column through a strongly typed DataRow property throws
                // StrongTypingException.
                if (vdrActivity.IsNull("lngFKLUActivityType"))
                {
                    // A null foreign key is stored as 0, so on the database side a missing value
                    // and an explicit 0 look the same.
                    rcmd.Parameters.Add("@lngFKLUActivityType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUActivityType", System.Data.SqlDbType.Int).Value = vdrActivity.lngFKLUActivityType;
                }

                // Same null-to-0 rule as lngFKLUActivityType; the other Int columns below follow
                // it too.
                if (vdrActivity.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vdrActivity.lngFKLUPayFrequency;
                }

                if (vdrActivity.IsNull("lngFKCreatedBy"))
                {
                    rcmd.Parameters.Add("@lngFKCreatedBy", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCreatedBy", System.Data.SqlDbType.Int).Value = vdrActivity.lngFKCreatedBy;
                }

                if (vdrActivity.IsNull("lngFKAssignedTo"))
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", System.Data.SqlDbType.Int).Value = vdrActivity.lngFKAssignedTo;
                }

                if (vdrActivity.IsNull("lngFKOwner"))
                {
                    rcmd.Parameters.Add("@lngFKOwner", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKOwner", System.Data.SqlDbType.Int).Value = vdrActivity.lngFKOwner;
                }

                if (vdrActivity.IsNull("lngenmAction"))
                {
                    rcmd.Parameters.Add("@lngenmAction", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAction", System.Data.SqlDbType.Int).Value = vdrActivity.lngenmAction;
                }

                if (vdrActivity.IsNull("lngenmProgress"))
                {
                    rcmd.Parameters.Add("@lngenmProgress", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmProgress", System.Data.SqlDbType.Int).Value = vdrActivity.lngenmProgress;
                }

                if (vdrActivity.IsNull("lngenmState"))
                {
                    rcmd.Parameters.Add("@lngenmState", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmState", System.Data.SqlDbType.Int).Value = vdrActivity.lngenmState;
                }

                // NVarChar is added without a size, and a null subject becomes "" rather than
                // NULL. Example: a row whose strSubject is null sends @strSubject = "".
                if (vdrActivity.IsNull("strSubject"))
                {
                    rcmd.Parameters.Add("@strSubject", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSubject", System.Data.SqlDbType.NVarChar).Value = vdrActivity.strSubject;
                }

                // The description is bound as NText, unlike the other text columns; a null becomes
                // "" here too.
                if (vdrActivity.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.NText).Value = vdrActivity.strDescription;
                }

                // A null date is replaced by the shared default constant rather than DBNull, so
                // the column always receives a real DateTime value.
                if (vdrActivity.IsNull("dtmDueDate"))
                {
                    rcmd.Parameters.Add("@dtmDueDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDueDate", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmDueDate;
                }

                // A null flag is sent as false, which makes a null flag and an explicit false
                // indistinguishable once saved.
                if (vdrActivity.IsNull("blnRecurringActivity"))
                {
                    rcmd.Parameters.Add("@blnRecurringActivity", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRecurringActivity", System.Data.SqlDbType.Bit).Value = vdrActivity.blnRecurringActivity;
                }

                if (vdrActivity.IsNull("dblEstimatedDuration"))
                {
                    // The d suffix makes the fallback a double, which matches the SqlDbType.Float
                    // binding used for the real values.
                    rcmd.Parameters.Add("@dblEstimatedDuration", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEstimatedDuration", System.Data.SqlDbType.Float).Value = vdrActivity.dblEstimatedDuration;
                }

                if (vdrActivity.IsNull("dblActualDuration"))
                {
                    rcmd.Parameters.Add("@dblActualDuration", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblActualDuration", System.Data.SqlDbType.Float).Value = vdrActivity.dblActualDuration;
                }

                if (vdrActivity.IsNull("dtmActualStart"))
                {
                    rcmd.Parameters.Add("@dtmActualStart", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmActualStart", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmActualStart;
                }

                if (vdrActivity.IsNull("dtmActualEnd"))
                {
                    rcmd.Parameters.Add("@dtmActualEnd", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmActualEnd", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmActualEnd;
                }

                if (vdrActivity.IsNull("dtmCreatedOn"))
                {
                    rcmd.Parameters.Add("@dtmCreatedOn", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreatedOn", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmCreatedOn;
                }

                if (vdrActivity.IsNull("dtmModifiedOn"))
                {
                    rcmd.Parameters.Add("@dtmModifiedOn", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModifiedOn", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmModifiedOn;
                }

                // With a stored-procedure command, SqlClient binds parameters by name, so the
                // order of these blocks need not follow the procedure's parameter list.
                if (vdrActivity.IsNull("lngFKLUActivityGroup"))
                {
                    rcmd.Parameters.Add("@lngFKLUActivityGroup", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUActivityGroup", System.Data.SqlDbType.Int).Value = vdrActivity.lngFKLUActivityGroup;
                }

                if (vdrActivity.IsNull("lngenmRecurringType"))
                {
                    rcmd.Parameters.Add("@lngenmRecurringType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmRecurringType", System.Data.SqlDbType.Int).Value = vdrActivity.lngenmRecurringType;
                }

                if (vdrActivity.IsNull("lngenmDayOfWeek"))
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", System.Data.SqlDbType.Int).Value = vdrActivity.lngenmDayOfWeek;
                }

                if (vdrActivity.IsNull("lngenmWeekInMonth"))
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", System.Data.SqlDbType.Int).Value = vdrActivity.lngenmWeekInMonth;
                }

                if (vdrActivity.IsNull("lngDayInMonth"))
                {
                    rcmd.Parameters.Add("@lngDayInMonth", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngDayInMonth", System.Data.SqlDbType.Int).Value = vdrActivity.lngDayInMonth;
                }

                if (vdrActivity.IsNull("lngPayWM"))
                {
                    rcmd.Parameters.Add("@lngPayWM", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayWM", System.Data.SqlDbType.Int).Value = vdrActivity.lngPayWM;
                }

                // Same date fallback as dtmDueDate.
                if (vdrActivity.IsNull("dtmPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmPayslipDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayslipDate", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmPayslipDate;
                }

                // A null tax-year text becomes "", the same as the other NVarChar columns.
                if (vdrActivity.IsNull("strTaxYear"))
                {
                    rcmd.Parameters.Add("@strTaxYear", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxYear", System.Data.SqlDbType.NVarChar).Value = vdrActivity.strTaxYear;
                }

                // These two duration columns are DateTime parameters, not Float like
                // dblEstimatedDuration and dblActualDuration, and a null falls back to the same
                // default date.
                if (vdrActivity.IsNull("dtmTimeEstimatedDuration"))
                {
                    rcmd.Parameters.Add("@dtmTimeEstimatedDuration", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmTimeEstimatedDuration", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmTimeEstimatedDuration;
                }

                if (vdrActivity.IsNull("dtmTimeActualDuration"))
                {
                    rcmd.Parameters.Add("@dtmTimeActualDuration", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmTimeActualDuration", System.Data.SqlDbType.DateTime).Value = vdrActivity.dtmTimeActualDuration;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            // Reached only when every parameter was added without an exception.
            return blnReturn;
        }
    }
}
