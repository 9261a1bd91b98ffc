    /*
     * Fills a stored-procedure command with one named parameter for each column of a P38A data
     * row, so that the caller's insert or update procedure receives the row's values. SetParameter
     * adds @lngPK only for an Update. It then adds one parameter for every other column, replacing
     * a null column with a fixed default for its type. The caller creates the command, sets the
     * procedure name and runs it afterwards. This code only adds parameters, then either returns
     * true or rethrows.
     */
    using System;
    using System.Data;
    using System.Data.SqlClient;

    namespace DORVAVO
    {
        /// <summary>
        /// Class file to hold stored procedure parameter calls for P38A table
        /// </summary>
        /// <remarks>
        /// <para>Version: 3.0      Date: 04/08/2016</para>
        /// <list type="ddChanges">
        /// <listheader>
        /// <description> Added   : </description>
        /// </listheader>
        /// <item>
        /// <description>None</description>
        /// </item>
        /// <listheader>
        /// <description>  Changed : - </description>
        /// </listheader>
        /// <item>
        /// <description>None</description>
        /// </item>
        /// </list>
        /// </remarks>
        internal class clsDALP38AParameter
        {
            /// <summary>
            /// Method to call SP to add 1 data row to the P38A table for the supplied data row
            /// </summary>
            /// <param name="rcmd">Command object to add parameters to</param>
            /// <param name="vdrP38A">Data row to act as parameter source</param>
            /// <param name="venmSQLOperation">The intended SQL operation that the parameter object will be used for</param>
            /// <returns>true if no error and inserted row otherwise false</returns>
            /// <remarks>
            /// <para>Version: 3.0      Date: 04/08/2016</para>
            /// <list type="ddChanges">
            /// <listheader>
            /// <description> Added   : </description>
            /// </listheader>
            /// <item>
            /// <description>None</description>
            /// </item>
            /// <listheader>
            /// <description>  Changed :  -</description>
            /// </listheader>
            /// <item>
            /// <description>None</description>
            /// </item>
            /// </list>
            /// </remarks>
            public Boolean SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstP38A.tblP38ARow vdrP38A, clsEnum.enmSQLOperation venmSQLOperation)
            {
                // Starts as true and is returned only on the path where every Add succeeds, so a
                // caller sees true or an exception, never false.
                Boolean booReturn = true;

                // Any failure while adding parameters is caught below and rethrown, so the
                // half-filled command is never reported as a success.
                try
                {
                    // Insert omits the key because the procedure presumably creates it, while
                    // Update needs it to find the row. For example, an Update of a row with
                    // lngPKP38A 42 adds @lngPK = 42 first.
                    if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    {
                        // The parameter name is @lngPK here, not the column name, so the update
                        // procedure must declare @lngPK.
                        rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrP38A.lngPKP38A;
                    }
                    // Testing the column by name with IsNull before reading the typed property
                    // means a null column is replaced rather than read. A null company key is sent
                    // as 0, so the procedure never receives DBNull for it.
                    if (vdrP38A.IsNull("lngFKCompany"))
                        rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                    else
                        rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrP38A.lngFKCompany;
                    // Text columns follow one pattern: a null becomes the empty string. No size is
                    // given for NVarChar, so SqlClient takes the length from each value. For
                    // example, a null surname is sent as "".
                    if (vdrP38A.IsNull("strSurname"))
                        rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = vdrP38A.strSurname;
                    // Every parameter name must match the procedure's own parameter name, because
                    // SqlClient binds stored-procedure parameters by name rather than by the order
                    // they are added.
                    if (vdrP38A.IsNull("strForenames"))
                        rcmd.Parameters.Add("@strForenames", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strForenames", SqlDbType.NVarChar).Value = vdrP38A.strForenames;
                    if (vdrP38A.IsNull("strAddress1"))
                        rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrP38A.strAddress1;
                    if (vdrP38A.IsNull("strAddress2"))
                        rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrP38A.strAddress2;
                    if (vdrP38A.IsNull("strAddress3"))
                        rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrP38A.strAddress3;
                    if (vdrP38A.IsNull("strAddress4"))
                        rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrP38A.strAddress4;
                    if (vdrP38A.IsNull("strPostcode"))
                        rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrP38A.strPostcode;
                    if (vdrP38A.IsNull("strCountry"))
                        rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = vdrP38A.strCountry;
                    // The NI number is sent as text, so any format checking is left to the row's
                    // source or the procedure.
                    if (vdrP38A.IsNull("strNINumber"))
                        rcmd.Parameters.Add("@strNINumber", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strNINumber", SqlDbType.NVarChar).Value = vdrP38A.strNINumber;
                    if (vdrP38A.IsNull("strWorkType"))
                        rcmd.Parameters.Add("@strWorkType", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strWorkType", SqlDbType.NVarChar).Value = vdrP38A.strWorkType;
                    // A null start date becomes the shared default date constant instead of
                    // DBNull. A reader of the table must treat that value as "no date".
                    if (vdrP38A.IsNull("dtmStartDate"))
                        rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                    else

                        rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdrP38A.dtmStartDate;
                    // The end date uses the same default as the start date. With both dates null,
                    // the two parameters therefore hold equal values.
                    if (vdrP38A.IsNull("dtmEndDate"))
                        rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                    else

                        rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = vdrP38A.dtmEndDate;
                    // A null total pay is sent as 0d, so a saved 0 cannot be told apart from a pay
                    // that was never set.
                    if (vdrP38A.IsNull("dblTotalPay"))
                        rcmd.Parameters.Add("@dblTotalPay", SqlDbType.Float).Value = 0d;
                    else

                        rcmd.Parameters.Add("@dblTotalPay", SqlDbType.Float).Value = vdrP38A.dblTotalPay;
                    if (vdrP38A.IsNull("strSection"))
                        rcmd.Parameters.Add("@strSection", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSection", SqlDbType.NVarChar).Value = vdrP38A.strSection;
                    // A null correlation key is sent as 0, in the same way as the company key
                    // above.
                    if (vdrP38A.IsNull("lngFKP38ACorrelationID"))
                        rcmd.Parameters.Add("@lngFKP38ACorrelationID", SqlDbType.Int).Value = 0;
                    else
                        rcmd.Parameters.Add("@lngFKP38ACorrelationID", SqlDbType.Int).Value = vdrP38A.lngFKP38ACorrelationID;
            }
            catch (SqlException odbE)
            {
                // Set before the rethrow; the exception leaves the method, so this value is not
                // returned.
                booReturn = false;
                // A database error while building the command goes back to the caller, which owns
                // the connection and any transaction.
                throw odbE;
            }
            catch (Exception oExc)
            {
                booReturn = false;
                // Any other error, such as a wrong column name in IsNull, is rethrown to the
                // caller in the same way.
                throw oExc;
            }
            // Reached only when all parameters were added, so the result here is always true.
            return booReturn;
        }
        }
    }
