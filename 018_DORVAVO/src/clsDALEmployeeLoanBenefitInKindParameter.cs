/*
 * Copies the columns of one employee loan benefit-in-kind row into named, typed parameters on a
 * command the caller has already created. Each column is tested with IsNull first. A null integer
 * or float column is sent as zero, and a null date column is sent as
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE, so no parameter carries DBNull. The key parameter is
 * added only for an update, which lets the same method prepare both insert and update commands.
 * Setting the command text and connection is left to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    class clsDALEmployeeLoanBenefitInKindParameter
    {
        /// <summary>
        /// Only the Parameters collection of rcmd is changed. The collection is not cleared first,
        /// so calling this twice on one command adds every parameter name twice.
        /// </summary>
        public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow vdrEmployeeLoanBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean blnSuccess = true;
            try
            {

                // For Update the row's key goes into @lngPK; for Insert or any other operation
                // value no key parameter is added at all.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeLoanBenefitInKind.lngPKEmployeeLoanBenefitInKind;
                }
                // IsNull is checked before the typed property is read, because reading a typed
                // DataRow property whose column holds DBNull throws a StrongTypingException.
                if (vdrEmployeeLoanBenefitInKind.IsNull("lngFKEmployee"))
                {
                    // A missing employee key reaches the database as 0 rather than NULL, so it
                    // cannot be told apart from a literal zero.
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeLoanBenefitInKind.lngFKEmployee;
                } // lngFKEmployee
                if (vdrEmployeeLoanBenefitInKind.IsNull("lngNumberOfJointBorrowers"))
                {
                    rcmd.Parameters.Add("@lngNumberOfJointBorrowers", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNumberOfJointBorrowers", SqlDbType.Int).Value = vdrEmployeeLoanBenefitInKind.lngNumberOfJointBorrowers;
                } // lngNumberOfJointBorrowers
                // SqlDbType.Float maps to a .NET double, hence the 0d literals; a null amount is
                // sent as 0.0.
                if (vdrEmployeeLoanBenefitInKind.IsNull("dblAmountOutstandingAtStartOfYear"))
                {
                    rcmd.Parameters.Add("@dblAmountOutstandingAtStartOfYear", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmountOutstandingAtStartOfYear", SqlDbType.Float).Value = vdrEmployeeLoanBenefitInKind.dblAmountOutstandingAtStartOfYear;
                } // dblAmountOutstandingAtStartOfYear
                if (vdrEmployeeLoanBenefitInKind.IsNull("dblAmountOutstandingAtEndOfYear"))
                {
                    rcmd.Parameters.Add("@dblAmountOutstandingAtEndOfYear", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmountOutstandingAtEndOfYear", SqlDbType.Float).Value = vdrEmployeeLoanBenefitInKind.dblAmountOutstandingAtEndOfYear;
                } // dblAmountOutstandingAtEndOfYear
                if (vdrEmployeeLoanBenefitInKind.IsNull("dblMaximumAmountOutstanding"))
                {
                    rcmd.Parameters.Add("@dblMaximumAmountOutstanding", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMaximumAmountOutstanding", SqlDbType.Float).Value = vdrEmployeeLoanBenefitInKind.dblMaximumAmountOutstanding;
                } // dblMaximumAmountOutstanding
                if (vdrEmployeeLoanBenefitInKind.IsNull("dblInterestPaidInYear"))
                {
                    rcmd.Parameters.Add("@dblInterestPaidInYear", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblInterestPaidInYear", SqlDbType.Float).Value = vdrEmployeeLoanBenefitInKind.dblInterestPaidInYear;
                } // dblInterestPaidInYear
                if (vdrEmployeeLoanBenefitInKind.IsNull("dtmDateLoanMade"))
                {
                    // A null date is replaced by the shared default date constant, so an unset
                    // date reaches the database as that constant and not as NULL.
                    rcmd.Parameters.Add("@dtmDateLoanMade", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateLoanMade", SqlDbType.DateTime).Value = vdrEmployeeLoanBenefitInKind.dtmDateLoanMade;
                } // dtmDateLoanMade
                if (vdrEmployeeLoanBenefitInKind.IsNull("dtmDateLoanDischarged"))
                {
                    rcmd.Parameters.Add("@dtmDateLoanDischarged", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateLoanDischarged", SqlDbType.DateTime).Value = vdrEmployeeLoanBenefitInKind.dtmDateLoanDischarged;
                } // dtmDateLoanDischarged
                if (vdrEmployeeLoanBenefitInKind.IsNull("dblCashEquivalentOfLoan"))
                {
                    rcmd.Parameters.Add("@dblCashEquivalentOfLoan", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCashEquivalentOfLoan", SqlDbType.Float).Value = vdrEmployeeLoanBenefitInKind.dblCashEquivalentOfLoan;
                } // dblCashEquivalentOfLoan
                // Created and modified timestamps are passed on from the row as they stand;
                // nothing here sets them to the current time.
                if (vdrEmployeeLoanBenefitInKind.IsNull("dtmCreated"))
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = vdrEmployeeLoanBenefitInKind.dtmCreated;
                } // dtmCreated
                if (vdrEmployeeLoanBenefitInKind.IsNull("dtmModified"))
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = vdrEmployeeLoanBenefitInKind.dtmModified;
                } // dtmModified
            } // end try
            catch (SqlException expSQL)
            {
                blnSuccess = false;
                throw (expSQL);
            }
            catch (Exception expGen)
            {
                blnSuccess = false;
                throw (expGen);
            }
            return blnSuccess;
        } // SetParameter
    } // clsDALEmployeeLoanBenefitInKindParameter
} // DORVAVO
