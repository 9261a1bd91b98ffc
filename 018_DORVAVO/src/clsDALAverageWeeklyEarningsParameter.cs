using DORVAVO.Datasets.Standard;
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Builds the stored procedure parameters for an average weekly earnings row. Null columns are
    /// sent as fixed defaults, so the procedure never receives DBNull for these fields.
    /// </summary>
    internal class clsDALAverageWeeklyEarningsParameter
    {
        /// Adds SqlParameter refs to SqlCommand (rcmd) based on the parameters supplied in (vdrAverageWeeklyEarnings).
        /// SqlCommand (rcmd) to add SqlParameter objects to.
        /// Datarow (tblAverageWeeklyEarningsRow) with values to be used to add a SqlParameter to rcmd.
        /// venmSQLOperation as enmSQLOperation used to identify the SqlOperation (the PK is only added for an Update).
        /// bool indicating whether this method completed successfully.
        public bool SetParameter(ref SqlCommand rcmd, dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // return value
            bool blnReturn = true;

            try
            {

                // @lngPK is added only for Update, so an Insert procedure must not declare it as a
                // required parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrAverageWeeklyEarnings.lngPKAverageWeeklyEarnings;
                }

                if (vdrAverageWeeklyEarnings.IsNull("lngFKEmployee"))
                {
                    // A null employee link is sent as 0, so the database sees 0 rather than NULL
                    // for a missing employee.
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrAverageWeeklyEarnings.lngFKEmployee;
                }

                if (vdrAverageWeeklyEarnings.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = vdrAverageWeeklyEarnings.lngFKUser;
                }

                if (vdrAverageWeeklyEarnings.IsNull("dtmPayslipDate"))
                {
                    // A null payslip date is replaced by the shared default date from
                    // clsDefaultColumnValues, which must fall in the SQL DateTime range.
                    rcmd.Parameters.Add("@dtmPayslipDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayslipDate", System.Data.SqlDbType.DateTime).Value = vdrAverageWeeklyEarnings.dtmPayslipDate;
                }

                if (vdrAverageWeeklyEarnings.IsNull("dblGrossPay"))
                {
                    // A null gross pay is sent as 0.0, so a missing amount reads the same as a
                    // zero payslip.
                    rcmd.Parameters.Add("@dblGrossPay", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblGrossPay", System.Data.SqlDbType.Float).Value = vdrAverageWeeklyEarnings.dblGrossPay;
                }

            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                // Rethrowing with "throw expSQLError" resets the stack trace, so the caller sees
                // this method as the origin.
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

    }

}
