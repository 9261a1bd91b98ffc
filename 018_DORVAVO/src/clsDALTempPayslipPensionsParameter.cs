/*
 * Copies the columns of a typed temp payslip pensions row into named parameters on a SqlCommand
 * that the caller has already set up for a stored procedure. Each column is checked with IsNull
 * first and replaced by a default when null: 0 for Int, 0d for Float, an empty string for
 * NVarChar. The database therefore receives no NULLs from this method. The operation argument only
 * decides whether the key parameter @lngPK is added: Update adds it, and any other value leaves it
 * out.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALTempPayslipPensionsParameter : Object
    {
        /// <summary>
        /// Adds parameters to rcmd in place and returns true. Exceptions are rethrown, so callers
        /// never get false from it.
        /// </summary>
        public bool SetParameter(
            ref SqlCommand rcmd,
            DORVAVO.Datasets.Standard.dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions,
            DORVAVO.clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnAns = true;
            
            try
            {
                // Only an update needs the key to find its row. Stored procedure parameters bind
                // by name, so adding @lngPK first has no effect on how the values line up.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempPayslipPensions.lngPKTempPayslipPensions;
                }
                
                // IsNull must run before the typed property is read, because a typed dataset
                // property throws StrongTypingException when its column holds DBNull.
                if (vdrTempPayslipPensions.IsNull("lngFKUser"))
                {
                    // A null lngFKUser is sent as 0, so a null and a real 0 cannot be told apart
                    // afterwards. For example, a row with lngFKUser null and lngFKPay 7 sends
                    // @lngFKUser=0 and @lngFKPay=7.
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrTempPayslipPensions.lngFKUser;
                }
                    
                if (vdrTempPayslipPensions.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrTempPayslipPensions.lngFKPay;
                }
                    
                if (vdrTempPayslipPensions.IsNull("lngPayWM"))
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vdrTempPayslipPensions.lngPayWM;
                }
                    
                if (vdrTempPayslipPensions.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrTempPayslipPensions.lngFKEmployee;
                }
                    
                if (vdrTempPayslipPensions.IsNull("strPensionFundName1"))
                {
                    // Null fund names are sent as an empty string rather than DBNull, and the same
                    // applies to the second and third fund names.
                    rcmd.Parameters.Add("@strPensionFundName1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPensionFundName1", SqlDbType.NVarChar).Value = vdrTempPayslipPensions.strPensionFundName1;
                }
                    
                // SqlDbType.Float maps to the .NET double, which is why the null default is
                // written as 0d.
                if (vdrTempPayslipPensions.IsNull("dblMPEE1"))
                {
                    rcmd.Parameters.Add("@dblMPEE1", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPEE1", SqlDbType.Float).Value = vdrTempPayslipPensions.dblMPEE1;
                }
                    
                if (vdrTempPayslipPensions.IsNull("dblMPER1"))
                {
                    rcmd.Parameters.Add("@dblMPER1", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPER1", SqlDbType.Float).Value = vdrTempPayslipPensions.dblMPER1;
                }
                    
                if (vdrTempPayslipPensions.IsNull("strPensionFundName2"))
                {
                    rcmd.Parameters.Add("@strPensionFundName2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPensionFundName2", SqlDbType.NVarChar).Value = vdrTempPayslipPensions.strPensionFundName2;
                }
                    
                if (vdrTempPayslipPensions.IsNull("dblMPEE2"))
                {
                    rcmd.Parameters.Add("@dblMPEE2", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPEE2", SqlDbType.Float).Value = vdrTempPayslipPensions.dblMPEE2;
                }
                    
                if (vdrTempPayslipPensions.IsNull("dblMPER2"))
                {
                    rcmd.Parameters.Add("@dblMPER2", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPER2", SqlDbType.Float).Value = vdrTempPayslipPensions.dblMPER2;
                }
                    
                if (vdrTempPayslipPensions.IsNull("strPensionFundName3"))
                {
                    rcmd.Parameters.Add("@strPensionFundName3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPensionFundName3", SqlDbType.NVarChar).Value = vdrTempPayslipPensions.strPensionFundName3;
                }
                    
                if (vdrTempPayslipPensions.IsNull("dblMPEE3"))
                {
                    rcmd.Parameters.Add("@dblMPEE3", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPEE3", SqlDbType.Float).Value = vdrTempPayslipPensions.dblMPEE3;
                }
                    
                if (vdrTempPayslipPensions.IsNull("dblMPER3"))
                {
                    rcmd.Parameters.Add("@dblMPER3", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPER3", SqlDbType.Float).Value = vdrTempPayslipPensions.dblMPER3;
                }
                    
                // The value is passed through as a plain Int; nothing here gives its values a
                // meaning.
                if (vdrTempPayslipPensions.IsNull("lngPensionCalculationOperation"))
                {
                    rcmd.Parameters.Add("@lngPensionCalculationOperation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPensionCalculationOperation", SqlDbType.Int).Value = vdrTempPayslipPensions.lngPensionCalculationOperation;
                }

            }
            catch (SqlException exc)
            {
                // The rethrow sends the original exception to the caller, so any value this method
                // actually returns is true.
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }


    }
}
