    using System;
    using System.Data;
    using System.Data.SqlClient;

    namespace DORVAVO
    {
        /// <summary>
        /// Class file to hold stored procedure parameter calls for PaySMP table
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
        internal class clsDALPaySMPParameter
        {
            /// <summary>
            /// Method to call SP to add 1 data row to the PaySMP table for the supplied data row
            /// </summary>
            /// <param name="rcmd">Command object to add parameters to</param>
            /// <param name="vdrPaySMP">Data row to act as parameter source</param>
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
            public Boolean SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstPaySMP.tblPaySMPRow vdrPaySMP, clsEnum.enmSQLOperation venmSQLOperation)
            {
                // Always true when it returns, because any exception is rethrown.
                Boolean booReturn = true;

                try
                {
                    // @lngPK is added only for Update, so Insert and Update procedures differ by
                    // exactly this parameter.
                    if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    {
                        rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaySMP.lngPKPaySMP;
                    }
                    // Each null column is replaced by a typed default: 0 for keys and counts, 0d
                    // for amounts and day counts, false for flags, empty text for the reason, and
                    // clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates.
                    if (vdrPaySMP.IsNull("lngFKPay"))
                        rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                    else
                        rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPaySMP.lngFKPay;
                    if (vdrPaySMP.IsNull("dtmSMPStartDate"))
                        rcmd.Parameters.Add("@dtmSMPStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                    else

                        rcmd.Parameters.Add("@dtmSMPStartDate", SqlDbType.DateTime).Value = vdrPaySMP.dtmSMPStartDate;
                    if (vdrPaySMP.IsNull("dtmSMPEndDate"))
                        rcmd.Parameters.Add("@dtmSMPEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                    else

                        rcmd.Parameters.Add("@dtmSMPEndDate", SqlDbType.DateTime).Value = vdrPaySMP.dtmSMPEndDate;
                    if (vdrPaySMP.IsNull("dblSMPAmount"))
                        rcmd.Parameters.Add("@dblSMPAmount", SqlDbType.Float).Value = 0d;
                    else

                        rcmd.Parameters.Add("@dblSMPAmount", SqlDbType.Float).Value = vdrPaySMP.dblSMPAmount;
                    if (vdrPaySMP.IsNull("blnSMPNotDue"))
                        rcmd.Parameters.Add("@blnSMPNotDue", SqlDbType.Bit).Value = false;
                    else

                        rcmd.Parameters.Add("@blnSMPNotDue", SqlDbType.Bit).Value = vdrPaySMP.blnSMPNotDue;
                    if (vdrPaySMP.IsNull("strSMPNotDueReason"))
                        rcmd.Parameters.Add("@strSMPNotDueReason", SqlDbType.NVarChar).Value = "";
                    else

                        rcmd.Parameters.Add("@strSMPNotDueReason", SqlDbType.NVarChar).Value = vdrPaySMP.strSMPNotDueReason;
                    if (vdrPaySMP.IsNull("blnFirstSixWeeks"))
                        rcmd.Parameters.Add("@blnFirstSixWeeks", SqlDbType.Bit).Value = false;
                    else

                        rcmd.Parameters.Add("@blnFirstSixWeeks", SqlDbType.Bit).Value = vdrPaySMP.blnFirstSixWeeks;
                    if (vdrPaySMP.IsNull("dblBFKITDays"))
                        rcmd.Parameters.Add("@dblBFKITDays", SqlDbType.Float).Value = 0d;
                    else

                        rcmd.Parameters.Add("@dblBFKITDays", SqlDbType.Float).Value = vdrPaySMP.dblBFKITDays;
                    if (vdrPaySMP.IsNull("dblKITDays"))
                        rcmd.Parameters.Add("@dblKITDays", SqlDbType.Float).Value = 0d;
                    else

                        rcmd.Parameters.Add("@dblKITDays", SqlDbType.Float).Value = vdrPaySMP.dblKITDays;
                    if (vdrPaySMP.IsNull("lngWeekNo"))
                        rcmd.Parameters.Add("@lngWeekNo", SqlDbType.Int).Value = 0;
                    else

                        rcmd.Parameters.Add("@lngWeekNo", SqlDbType.Int).Value = vdrPaySMP.lngWeekNo;
            }
            catch (SqlException odbE)
            {
                booReturn = false;
                throw odbE;
            }
            catch (Exception oExc)
            {
                booReturn = false;
                throw oExc;
            }
            return booReturn;
        }
        }
    }
