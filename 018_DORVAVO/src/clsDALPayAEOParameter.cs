/*
 * Copies the fields of a typed PayAEO row into named parameters on a SqlCommand that the caller
 * has already created. Each column is tested with IsNull first, and a fixed default takes the
 * place of a null: 0 for ints, 0.0 for floats, an empty string for the reason, and
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. No parameter therefore carries DBNull. An
 * Update call also adds the row's key as @lngPK, while an Insert call leaves it out. The caller
 * sets the procedure name and runs the command.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// The class has no access modifier, so it is internal and visible only inside its own
    /// assembly.
    /// </summary>
    class clsDALPayAEOParameter
    {
        /// <summary>
        /// The method returns true whenever it returns. It only adds to rcmd.Parameters and never
        /// clears it, so calling it twice on one command adds every name a second time.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd,
            dstPayAEO.tblPayAEORow vdrPayAEO,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                // Only the Update operation sends the key, taken from lngPKPayAEO. Any other
                // operation value skips it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayAEO.lngPKPayAEO;
                }

                // Reading a typed-row property whose column is DBNull throws
                // StrongTypingException, so the IsNull check must come first. A null lngFKPay is
                // sent as 0. IsNull throws ArgumentException if the row has no column with that
                // name.
                if (vdrPayAEO.IsNull("lngFKPay") == true)
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayAEO.lngFKPay;
                }

                if (vdrPayAEO.IsNull("lngFKLUAEO") == true)
                {
                    rcmd.Parameters.Add("@lngFKLUAEO", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUAEO", SqlDbType.Int).Value = vdrPayAEO.lngFKLUAEO;
                }

                if (vdrPayAEO.IsNull("lngFKEmployeeAEO") == true)
                {
                    rcmd.Parameters.Add("@lngFKEmployeeAEO", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployeeAEO", SqlDbType.Int).Value = vdrPayAEO.lngFKEmployeeAEO;
                }

                if (vdrPayAEO.IsNull("dblAmount") == true)
                {
                    // A null amount is sent as 0.0, so the procedure cannot tell a missing amount
                    // from a real zero. SqlDbType.Float carries a .NET double.
                    rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = vdrPayAEO.dblAmount;
                }

                if (vdrPayAEO.IsNull("dblBFLoanAmount") == true)
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", SqlDbType.Float).Value = vdrPayAEO.dblBFLoanAmount;
                }

                if (vdrPayAEO.IsNull("dblBFLoanDeduction") == true)
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", SqlDbType.Float).Value = vdrPayAEO.dblBFLoanDeduction;
                }

                if (vdrPayAEO.IsNull("dblAdminCharge") == true)
                {
                    rcmd.Parameters.Add("@dblAdminCharge", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAdminCharge", SqlDbType.Float).Value = vdrPayAEO.dblAdminCharge;
                }

                if (vdrPayAEO.IsNull("dblCFDeficitAmount") == true)
                {
                    rcmd.Parameters.Add("@dblCFDeficitAmount", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCFDeficitAmount", SqlDbType.Float).Value = vdrPayAEO.dblCFDeficitAmount;
                }

                if (vdrPayAEO.IsNull("dblCFPERAmount") == true)
                {
                    rcmd.Parameters.Add("@dblCFPERAmount", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCFPERAmount", SqlDbType.Float).Value = vdrPayAEO.dblCFPERAmount;
                }

                if (vdrPayAEO.IsNull("strReason") == true)
                {
                    // A null reason becomes an empty string. No size is given for the VarChar
                    // parameter, so SqlClient takes the size from the value.
                    rcmd.Parameters.Add("@strReason", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strReason", SqlDbType.VarChar).Value = vdrPayAEO.strReason;
                }
                if (vdrPayAEO.IsNull("dtmStartDate") == true)
                {
                    // An unset start or end date is sent as dtm_DEFAULT_VALUE rather than DBNull,
                    // so both date parameters always hold a real DateTime.
                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdrPayAEO.dtmStartDate;
                }
                if (vdrPayAEO.IsNull("dtmEndDate") == true)
                {
                    rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = vdrPayAEO.dtmEndDate;
                }
            }
            catch (SqlException objSQLE)
            {
                // Both handlers rethrow, so a caller never receives false from this method, only
                // the original exception.
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }
    }
}
