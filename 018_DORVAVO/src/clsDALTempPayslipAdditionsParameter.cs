/*
 * Copies one row of a typed temp-payslip-additions dataset table into the parameter collection of
 * a caller-supplied SqlCommand, with one SQL parameter per column. The single method walks the
 * columns in a fixed order: a key parameter for updates only, then five header columns, then
 * fifteen numbered groups of description, hours, rate and amount, then three trailing columns.
 * Each column is first tested for DBNull. A present value is copied through the typed row
 * accessor, and a missing one is replaced by 0, 0d or an empty string. Only the command's
 * Parameters collection is touched here; its text, connection and execution are left to the
 * caller.
 */
using System;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    /// <summary>
    /// The class has no fields, so a call depends only on the arguments it is given and one
    /// instance can fill parameters for any number of rows or commands.
    /// </summary>
    internal class clsDALTempPayslipAdditionsParameter
    {
        /// <summary>
        /// Returns true once every parameter has been added; failures are not reported through the
        /// return value but reach the caller as exceptions. An update leaves 69 parameters on the
        /// command, and any other operation value leaves 68. Parameters are appended, never
        /// replaced, so calling this twice on the same command adds every name a second time.
        /// </summary>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts as true and is returned only from the end of the try path, so any call that
            // returns normally yields true.
            bool mblnParameter = true;
            {
                // Every Add below runs inside this try, in order. A failure on one column stops
                // all later columns from being added and leaves the command holding only the
                // parameters added before it.
                try
                {
                    // Only Update adds a key parameter, and every other enmSQLOperation value
                    // skips it. Command text paired with those other operations must therefore not
                    // reference @lngPK, or SQL Server reports the parameter as not supplied.
                    if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    {
                        // Unlike every column below, the key is read without an IsNull check. A
                        // DBNull key makes the typed accessor throw, and that exception leaves
                        // through the generic catch. SqlDbType.Int carries a 32-bit integer,
                        // matching the accessor's int.
                        rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempPayslipAdditions.lngPKTempPayslipAdditions;
                    }

                    // Typed dataset row properties throw StrongTypingException when their column
                    // holds DBNull, so each column is tested by name before its property is read.
                    // The string passed to IsNull must match the dataset column name exactly,
                    // because DataRow.IsNull throws for a column name the table does not contain.
                    if (!vdrTempPayslipAdditions.IsNull("lngFKUser"))
                    {
                        rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrTempPayslipAdditions.lngFKUser;
                    }
                    else
                    {
                        // A null user column is sent as 0 rather than DBNull, so the database
                        // never receives NULL for this parameter. Every integer column below gets
                        // the same substitution.
                        rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("lngFKPay"))
                    {
                        // The parameter name and the column name happen to match, but they are
                        // independent. The parameter name must match the command text, while the
                        // IsNull string and the property must match the dataset.
                        rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrTempPayslipAdditions.lngFKPay;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("lngPayWM"))
                    {
                        // The value is passed through unchanged as a 32-bit Int parameter, with no
                        // conversion or range check.
                        rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vdrTempPayslipAdditions.lngPayWM;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = 0;
                    }

                    // The null-to-zero rule means a row with no employee reference produces the
                    // same parameter value as a row whose reference is literally 0, so the
                    // receiving SQL cannot tell them apart.
                    if (!vdrTempPayslipAdditions.IsNull("lngFKEmployee"))
                    {
                        rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrTempPayslipAdditions.lngFKEmployee;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                    }

                    // SqlDbType.Float is SQL Server's 64-bit floating type, which matches the
                    // double the row accessor returns, so the value is sent without narrowing.
                    if (!vdrTempPayslipAdditions.IsNull("dblRemainingAdditions"))
                    {
                        rcmd.Parameters.Add("@dblRemainingAdditions", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRemainingAdditions;
                    }
                    else
                    {
                        // The literal 0d keeps the substituted value a double, the same CLR type
                        // as the non-null branch, so both branches give the parameter the same
                        // kind of value.
                        rcmd.Parameters.Add("@dblRemainingAdditions", SqlDbType.Float).Value = 0d;
                    }

                    // This begins the fifteen numbered groups. Each group adds four parameters in
                    // the order description, hours, rate and amount, using the group number as the
                    // name suffix. Groups 1 to 15 repeat this block, and only the suffix changes.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription1"))
                    {
                        rcmd.Parameters.Add("@strDescription1", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription1;
                    }
                    else
                    {
                        // A null description is sent as an empty string, not DBNull, so the stored
                        // column ends up blank rather than NULL. No Size is set on the NVarChar
                        // parameters, so SqlClient takes the size from the length of the value it
                        // is given.
                        rcmd.Parameters.Add("@strDescription1", SqlDbType.NVarChar).Value = "";
                    }

                    // Hours, rate and amount are each read from their own column and checked for
                    // null on their own. A group is never treated as one unit.
                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours1"))
                    {
                        rcmd.Parameters.Add("@dblNoHours1", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours1;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours1", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate1"))
                    {
                        rcmd.Parameters.Add("@dblRate1", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate1;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate1", SqlDbType.Float).Value = 0d;
                    }

                    // The amount is copied as stored in the row and is not recomputed from hours
                    // and rate. For example, with dblNoHours1 = 8, dblRate1 = 12.5 and dblAmount1
                    // null, the three parameters are 8, 12.5 and 0, not 100.
                    if (!vdrTempPayslipAdditions.IsNull("dblAmount1"))
                    {
                        rcmd.Parameters.Add("@dblAmount1", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount1;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount1", SqlDbType.Float).Value = 0d;
                    }

                    // Missing values are handled per column, not per group. A group 2 that has a
                    // description but null hours still sends its text, with 0 for hours.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription2"))
                    {
                        rcmd.Parameters.Add("@strDescription2", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription2;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription2", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours2"))
                    {
                        rcmd.Parameters.Add("@dblNoHours2", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours2;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours2", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate2"))
                    {
                        rcmd.Parameters.Add("@dblRate2", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate2;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate2", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount2"))
                    {
                        rcmd.Parameters.Add("@dblAmount2", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount2;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount2", SqlDbType.Float).Value = 0d;
                    }

                    // A group whose four columns are all null still adds four parameters, "" and
                    // three zeros. The total parameter count therefore never depends on which
                    // columns are filled.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription3"))
                    {
                        rcmd.Parameters.Add("@strDescription3", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription3;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription3", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours3"))
                    {
                        rcmd.Parameters.Add("@dblNoHours3", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours3;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours3", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate3"))
                    {
                        rcmd.Parameters.Add("@dblRate3", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate3;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate3", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount3"))
                    {
                        rcmd.Parameters.Add("@dblAmount3", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount3;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount3", SqlDbType.Float).Value = 0d;
                    }

                    // Group 4 follows the same four-step pattern. The suffix has to be changed
                    // consistently in the IsNull string, the parameter name and the typed
                    // property, or the value read will not be the one named.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription4"))
                    {
                        rcmd.Parameters.Add("@strDescription4", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription4;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription4", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours4"))
                    {
                        rcmd.Parameters.Add("@dblNoHours4", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours4;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours4", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate4"))
                    {
                        rcmd.Parameters.Add("@dblRate4", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate4;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate4", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount4"))
                    {
                        rcmd.Parameters.Add("@dblAmount4", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount4;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount4", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("strDescription5"))
                    {
                        rcmd.Parameters.Add("@strDescription5", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription5;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription5", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours5"))
                    {
                        rcmd.Parameters.Add("@dblNoHours5", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours5;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours5", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate5"))
                    {
                        rcmd.Parameters.Add("@dblRate5", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate5;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate5", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount5"))
                    {
                        rcmd.Parameters.Add("@dblAmount5", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount5;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount5", SqlDbType.Float).Value = 0d;
                    }

                    // At this point the five header columns and groups 1 to 5 have been added: 5 +
                    // 5 × 4 = 25 parameters, or 26 when the update key was added first.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription6"))
                    {
                        rcmd.Parameters.Add("@strDescription6", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription6;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription6", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours6"))
                    {
                        rcmd.Parameters.Add("@dblNoHours6", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours6;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours6", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate6"))
                    {
                        rcmd.Parameters.Add("@dblRate6", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate6;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate6", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount6"))
                    {
                        rcmd.Parameters.Add("@dblAmount6", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount6;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount6", SqlDbType.Float).Value = 0d;
                    }

                    // Group 7 uses NVarChar for its description and Float for its three numbers,
                    // like every other group. Changing a type here changes only this one
                    // parameter.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription7"))
                    {
                        rcmd.Parameters.Add("@strDescription7", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription7;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription7", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours7"))
                    {
                        rcmd.Parameters.Add("@dblNoHours7", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours7;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours7", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate7"))
                    {
                        rcmd.Parameters.Add("@dblRate7", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate7;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate7", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount7"))
                    {
                        rcmd.Parameters.Add("@dblAmount7", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount7;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount7", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("strDescription8"))
                    {
                        rcmd.Parameters.Add("@strDescription8", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription8;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription8", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours8"))
                    {
                        rcmd.Parameters.Add("@dblNoHours8", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours8;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours8", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate8"))
                    {
                        rcmd.Parameters.Add("@dblRate8", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate8;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate8", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount8"))
                    {
                        rcmd.Parameters.Add("@dblAmount8", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount8;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount8", SqlDbType.Float).Value = 0d;
                    }

                    // Group 9 shows that text parameters are added with SqlDbType.NVarChar, so
                    // descriptions go to the server as Unicode text whatever their content.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription9"))
                    {
                        rcmd.Parameters.Add("@strDescription9", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription9;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription9", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours9"))
                    {
                        rcmd.Parameters.Add("@dblNoHours9", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours9;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours9", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate9"))
                    {
                        rcmd.Parameters.Add("@dblRate9", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate9;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate9", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount9"))
                    {
                        rcmd.Parameters.Add("@dblAmount9", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount9;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount9", SqlDbType.Float).Value = 0d;
                    }

                    // Group 10 repeats the block exactly. Every group reads from its own numbered
                    // columns and does not depend on the values of earlier groups.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription10"))
                    {
                        rcmd.Parameters.Add("@strDescription10", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription10;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription10", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours10"))
                    {
                        rcmd.Parameters.Add("@dblNoHours10", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours10;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours10", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate10"))
                    {
                        rcmd.Parameters.Add("@dblRate10", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate10;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate10", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount10"))
                    {
                        rcmd.Parameters.Add("@dblAmount10", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount10;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount10", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("strDescription11"))
                    {
                        rcmd.Parameters.Add("@strDescription11", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription11;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription11", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours11"))
                    {
                        rcmd.Parameters.Add("@dblNoHours11", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours11;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours11", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate11"))
                    {
                        rcmd.Parameters.Add("@dblRate11", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate11;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate11", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount11"))
                    {
                        rcmd.Parameters.Add("@dblAmount11", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount11;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount11", SqlDbType.Float).Value = 0d;
                    }

                    // From group 12 onward, a failure in any accessor still stops the run at that
                    // column. The command would then hold the header parameters plus only the
                    // groups completed so far.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription12"))
                    {
                        rcmd.Parameters.Add("@strDescription12", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription12;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription12", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours12"))
                    {
                        rcmd.Parameters.Add("@dblNoHours12", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours12;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours12", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate12"))
                    {
                        rcmd.Parameters.Add("@dblRate12", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate12;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate12", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount12"))
                    {
                        rcmd.Parameters.Add("@dblAmount12", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount12;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount12", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("strDescription13"))
                    {
                        rcmd.Parameters.Add("@strDescription13", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription13;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription13", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours13"))
                    {
                        rcmd.Parameters.Add("@dblNoHours13", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours13;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours13", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate13"))
                    {
                        rcmd.Parameters.Add("@dblRate13", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate13;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate13", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount13"))
                    {
                        rcmd.Parameters.Add("@dblAmount13", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount13;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount13", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("strDescription14"))
                    {
                        rcmd.Parameters.Add("@strDescription14", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription14;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription14", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours14"))
                    {
                        rcmd.Parameters.Add("@dblNoHours14", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours14;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours14", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate14"))
                    {
                        rcmd.Parameters.Add("@dblRate14", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate14;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate14", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount14"))
                    {
                        rcmd.Parameters.Add("@dblAmount14", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount14;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount14", SqlDbType.Float).Value = 0d;
                    }

                    // This is the last numbered group. After its amount the command holds 5 + 15 ×
                    // 4 = 65 parameters, or 66 with the update key.
                    if (!vdrTempPayslipAdditions.IsNull("strDescription15"))
                    {
                        rcmd.Parameters.Add("@strDescription15", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strDescription15;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strDescription15", SqlDbType.NVarChar).Value = "";
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblNoHours15"))
                    {
                        rcmd.Parameters.Add("@dblNoHours15", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNoHours15;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNoHours15", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblRate15"))
                    {
                        rcmd.Parameters.Add("@dblRate15", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblRate15;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblRate15", SqlDbType.Float).Value = 0d;
                    }

                    if (!vdrTempPayslipAdditions.IsNull("dblAmount15"))
                    {
                        rcmd.Parameters.Add("@dblAmount15", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblAmount15;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblAmount15", SqlDbType.Float).Value = 0d;
                    }

                    // The three trailing columns sit outside the numbered groups but follow the
                    // same rule, with null becoming 0d for the two numbers and an empty string for
                    // the name.
                    if (!vdrTempPayslipAdditions.IsNull("dblExpenses"))
                    {
                        rcmd.Parameters.Add("@dblExpenses", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblExpenses;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblExpenses", SqlDbType.Float).Value = 0d;
                    }

                    // This value is sent independently of the fifteen amounts. Nothing here sums
                    // or compares it with them.
                    if (!vdrTempPayslipAdditions.IsNull("dblNonTaxableAdditions"))
                    {
                        rcmd.Parameters.Add("@dblNonTaxableAdditions", SqlDbType.Float).Value = vdrTempPayslipAdditions.dblNonTaxableAdditions;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@dblNonTaxableAdditions", SqlDbType.Float).Value = 0d;
                    }

                    // This is the last parameter added. With it the count reaches 68, or 69 for an
                    // update, and the order matches the column walk described above.
                    if (!vdrTempPayslipAdditions.IsNull("strNonTaxableAdditionName"))
                    {
                        rcmd.Parameters.Add("@strNonTaxableAdditionName", SqlDbType.NVarChar).Value = vdrTempPayslipAdditions.strNonTaxableAdditionName;
                    }
                    else
                    {
                        rcmd.Parameters.Add("@strNonTaxableAdditionName", SqlDbType.NVarChar).Value = "";
                    }
                }
                catch (SqlException SQLex)
                {
                    // The SqlException is rethrown, so the caller receives the exception rather
                    // than a false result. Any parameters added before the failure stay on the
                    // command.
                    mblnParameter = false;
                    throw SQLex;
                }
                catch (Exception ex)
                {
                    // Any other exception is rethrown the same way, for example
                    // StrongTypingException from the unchecked key accessor or the exception from
                    // IsNull given a column name the table lacks.
                    mblnParameter = false;
                    throw ex;
                }
                // This line is reached only when the try completed without an exception, so the
                // value returned here is true.
                return mblnParameter;
            }
        }
    }
}
