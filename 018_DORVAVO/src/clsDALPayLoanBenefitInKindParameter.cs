/*
 * Turns one loan benefit-in-kind row into named parameters on a caller's stored-procedure command,
 * for the insert and update paths of that table. The key parameter is added only for updates,
 * followed by every data column. A null column gets a typed default: 0 for integers and foreign
 * keys, 0.0 for amounts, an empty value nowhere, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for
 * dates. The database therefore receives no nulls from this method, and a missing date, amount or
 * key cannot be told apart from that default value once it is stored.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    class clsDALPayLoanBenefitInKindParameter
    {

        /// <summary>
        /// Each column is checked with IsNull by name before its typed property is read, because
        /// typed-row properties throw on null. The resulting parameter names match the column
        /// names, and since they are bound by name the order of Add calls does not matter to the
        /// procedure.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindRow vdrPayLoanBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only updates send the key; inserts rely on the procedure to identify the new
                    // row.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPayLoanBenefitInKind.lngPKPayLoanBenefitInKind;
                }
                // Note: Parameter Name = Column Name
                if (vdrPayLoanBenefitInKind.IsNull("lngFKEmployee"))
                {
                    // A null employee key is sent as 0. Whether the database accepts a row
                    // pointing at key 0 depends on the procedure and the table's constraints.
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPayLoanBenefitInKind.lngFKEmployee;
                }
                if (vdrPayLoanBenefitInKind.IsNull("lngNumberOfJointBorrowers"))
                {
                    rcmd.Parameters.Add("@lngNumberOfJointBorrowers", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNumberOfJointBorrowers", SqlDbType.Int).Value = vdrPayLoanBenefitInKind.lngNumberOfJointBorrowers;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dblAmountOutstandingAtStartOfYear"))
                {
                    // SqlDbType.Float is SQL Server's 8-byte float, which matches the double
                    // columns. Every null monetary amount is sent as 0.0.
                    rcmd.Parameters.Add("@dblAmountOutstandingAtStartOfYear", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmountOutstandingAtStartOfYear", SqlDbType.Float).Value = vdrPayLoanBenefitInKind.dblAmountOutstandingAtStartOfYear;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dblAmountOutstandingAtEndOfYear"))
                {
                    rcmd.Parameters.Add("@dblAmountOutstandingAtEndOfYear", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmountOutstandingAtEndOfYear", SqlDbType.Float).Value = vdrPayLoanBenefitInKind.dblAmountOutstandingAtEndOfYear;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dblMaximumAmountOutstanding"))
                {
                    rcmd.Parameters.Add("@dblMaximumAmountOutstanding", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMaximumAmountOutstanding", SqlDbType.Float).Value = vdrPayLoanBenefitInKind.dblMaximumAmountOutstanding;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dblInterestPaidInYear"))
                {
                    rcmd.Parameters.Add("@dblInterestPaidInYear", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblInterestPaidInYear", SqlDbType.Float).Value = vdrPayLoanBenefitInKind.dblInterestPaidInYear;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dtmDateLoanMade"))
                {
                    // All four date columns share one default,
                    // clsDefaultColumnValues.dtm_DEFAULT_VALUE, so code that reads them back has
                    // to treat that value as "no date".
                    rcmd.Parameters.Add("@dtmDateLoanMade", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateLoanMade", SqlDbType.DateTime).Value = vdrPayLoanBenefitInKind.dtmDateLoanMade;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dtmDateLoanDischarged"))
                {
                    rcmd.Parameters.Add("@dtmDateLoanDischarged", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateLoanDischarged", SqlDbType.DateTime).Value = vdrPayLoanBenefitInKind.dtmDateLoanDischarged;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dblCashEquivalentOfLoan"))
                {
                    rcmd.Parameters.Add("@dblCashEquivalentOfLoan", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCashEquivalentOfLoan", SqlDbType.Float).Value = vdrPayLoanBenefitInKind.dblCashEquivalentOfLoan;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dtmCreated"))
                {
                    // The created and modified timestamps are taken from the row as they are; this
                    // method never stamps the current time itself.
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = vdrPayLoanBenefitInKind.dtmCreated;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dtmModified"))
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = vdrPayLoanBenefitInKind.dtmModified;
                }
                if (vdrPayLoanBenefitInKind.IsNull("dblBFCashEquivalentOfLoan"))
                {
                    rcmd.Parameters.Add("@dblBFCashEquivalentOfLoan", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFCashEquivalentOfLoan", SqlDbType.Float).Value = vdrPayLoanBenefitInKind.dblBFCashEquivalentOfLoan;
                }
                if (vdrPayLoanBenefitInKind.IsNull("lngFKPay"))
                {
                    // A null pay key becomes 0, the same placeholder used for a missing employee
                    // key.
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayLoanBenefitInKind.lngFKPay;
                }

            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                // Failures are rethrown, so callers see an exception rather than a false result.
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
    }
}
