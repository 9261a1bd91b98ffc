/*
 * Fills a stored-procedure command with the parameters for one beneficiary-type row. It only adds
 * parameters to the command passed in and leaves the connection and execution to the caller. The
 * key parameter is added only for an update, and a null column is replaced by a default so the
 * procedure always receives a value.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

/// <summary>
/// clsDALBeneficiaryTypeParameter.
/// </summary>
namespace DORVAVO
{
    internal class clsDALBeneficiaryTypeParameter
    {
        
        public bool SetParameter(ref SqlCommand rcmd,
            dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, 
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Function declaration / prototype
            bool blnResult = true;
            
            try
            {   // Codeblock try - catch
                
                // Set up Parameters
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Primary Key ID
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrBeneficiaryType.lngPKBeneficiaryType;
                }
                // Standard fields
                
                if (!vdrBeneficiaryType.IsNull("strBeneficiaryType") )
                {
                    rcmd.Parameters.Add("@strBeneficiaryType", System.Data.SqlDbType.NVarChar).Value = vdrBeneficiaryType.strBeneficiaryType;
                }
                else
                {
                    // A null name is sent as an empty string, so this parameter never carries
                    // DBNull.
                    rcmd.Parameters.Add("@strBeneficiaryType", System.Data.SqlDbType.NVarChar).Value = "";
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {   //Code Block Catch SQL Exception
                
                blnResult = false;
                throw ex;
            }
            catch (System.Exception ex)
            {    //Code Block Catch Addition Exception
                
                blnResult = false;
                throw ex;
            }

            // Any exception is rethrown, so callers see either true or an exception.
            return blnResult;
        }
    }
}
