using DORVAVO.Datasets.Standard;
using GalneRen;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.clsEnum;

namespace DORVAVO
{
    /// <summary>
    /// Provides the Parameter assignment for the structured query language 
    /// command object for the datarow typeset for the PeriodMonth data 
    /// access layer methods.
    /// </summary>
    internal class clsDALPeriodMonthParameter
    {
        #region Public methods

        /// <summary>
        /// Ensures the appropriate values are set for the parameter objects
        /// for the command object
        /// </summary>
        /// <param name="rcmd">Reference to the populated SqlCommand object.</param>
        /// <param name="vdrPeriodMonth">The PeriodMonth datarow 
        /// to extract the parameter values from.</param>
        /// <param name="venmSQLOperation">The table side sql operation.</param>
        /// <returns>Returns a boolean value indicating success.</returns>
        public bool SetParameter(
            ref SqlCommand rcmd,
            dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth,
            enmSQLOperation venmSQLOperation)
        {
            // These are the same rules as the PortalAccount version: @lngPK is added only on
            // Update, every other parameter is always added, and the method either returns true or
            // throws.
            bool lflgSuccess = true;

            try
            {
                if (venmSQLOperation == enmSQLOperation.Update)
                {
                    //  The record identifier is only passed for an update
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPeriodMonth.lngPKPeriodMonth;
                }

                // Null integer columns go as 0, so a missing tax year or month number reaches the
                // procedure as 0, not NULL.
                if (!vdrPeriodMonth.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrPeriodMonth.lngFKLUTaxYear;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
                }

                if (!vdrPeriodMonth.IsNull("lngMonthNumber"))
                {
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = vdrPeriodMonth.lngMonthNumber;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = 0;
                }

                // A null date is replaced by clsDefaultColumnValues.dtm_DEFAULT_VALUE. That
                // default must lie inside the SqlDbType.DateTime range, which is narrower than
                // .NET DateTime; DateTime.MinValue would be rejected when the command runs.
                if (vdrPeriodMonth.IsNull("dtmMonthStartDate"))
                {
                    rcmd.Parameters.Add("@dtmMonthStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthStartDate", SqlDbType.DateTime).Value = vdrPeriodMonth.dtmMonthStartDate;
                }

                // The start, end and pay dates are defaulted independently, so a row may send a
                // real start date alongside a defaulted end date.
                if (vdrPeriodMonth.IsNull("dtmMonthEndDate"))
                {
                    rcmd.Parameters.Add("@dtmMonthEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthEndDate", SqlDbType.DateTime).Value = vdrPeriodMonth.dtmMonthEndDate;
                }

                if (vdrPeriodMonth.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrPeriodMonth.dtmPayDate;
                }

            }
            catch (SqlException exc)
            {
                lflgSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                lflgSuccess = false;
                throw exc;
            }

            return lflgSuccess;
        }
        #endregion
    }
}
