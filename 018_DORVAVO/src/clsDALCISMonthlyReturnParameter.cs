/*
 * Adds the stored-procedure parameters for one CIS monthly return row to a command supplied by the
 * caller: the key when the operation is an update, then the company key and five bit flags. Each
 * column is tested with IsNull before its typed property is read, and a null is replaced by 0 for
 * the company or false for a flag. The procedure therefore gets a concrete value for every field
 * and never DBNull. Parameters are added by name, so when the command runs as a stored procedure
 * their order here need not match the procedure's declaration.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

/// <summary>
/// clsDALCISMonthlyReturnParameter.
/// </summary>
namespace DORVAVO
{
    internal class clsDALCISMonthlyReturnParameter
    {
        
        public bool SetParameter(ref SqlCommand rcmd,
            dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, 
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
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCISMonthlyReturn.lngPKCISMonthlyReturn;
                }
                // Standard fields
                
                if (!vdrCISMonthlyReturn.IsNull("lngFKCompany") )
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCISMonthlyReturn.lngFKCompany;
                }
                else
                {
                    // A null company is sent as 0 rather than DBNull.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }

  // Standard fields
                
                if (!vdrCISMonthlyReturn.IsNull("blnNilReturnIndicator") )
                {
                    rcmd.Parameters.Add("@blnNilReturnIndicator", System.Data.SqlDbType.Bit).Value = vdrCISMonthlyReturn.blnNilReturnIndicator;
                }
                else
                {
                    // Every flag below follows the same rule: null is sent as false, so once it
                    // reaches the database an unset flag looks the same as one set to false.
                    rcmd.Parameters.Add("@blnNilReturnIndicator", System.Data.SqlDbType.Bit).Value = false;
                }

  // Standard fields
                
                if (!vdrCISMonthlyReturn.IsNull("blnEmploymentStatus") )
                {
                    rcmd.Parameters.Add("@blnEmploymentStatus", System.Data.SqlDbType.Bit).Value = vdrCISMonthlyReturn.blnEmploymentStatus;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmploymentStatus", System.Data.SqlDbType.Bit).Value = false;
                }

  // Standard fields
                
                if (!vdrCISMonthlyReturn.IsNull("blnSubcontractorVerification") )
                {
                    rcmd.Parameters.Add("@blnSubcontractorVerification", System.Data.SqlDbType.Bit).Value = vdrCISMonthlyReturn.blnSubcontractorVerification;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSubcontractorVerification", System.Data.SqlDbType.Bit).Value = false;
                }

  // Standard fields
                
                if (!vdrCISMonthlyReturn.IsNull("blnInformationCorrect") )
                {
                    rcmd.Parameters.Add("@blnInformationCorrect", System.Data.SqlDbType.Bit).Value = vdrCISMonthlyReturn.blnInformationCorrect;
                }
                else
                {
                    rcmd.Parameters.Add("@blnInformationCorrect", System.Data.SqlDbType.Bit).Value = false;
                }

  // Standard fields
                
                if (!vdrCISMonthlyReturn.IsNull("blnInactivityIndicator") )
                {
                    rcmd.Parameters.Add("@blnInactivityIndicator", System.Data.SqlDbType.Bit).Value = vdrCISMonthlyReturn.blnInactivityIndicator;
                }
                else
                {
                    rcmd.Parameters.Add("@blnInactivityIndicator", System.Data.SqlDbType.Bit).Value = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {   //Code Block Catch SQL Exception
                
                blnResult = false;
                // Exceptions are passed back to the caller, including one from IsNull when the
                // table has no column of that name.
                throw ex;
            }
            catch (System.Exception ex)
            {    //Code Block Catch Addition Exception
                
                blnResult = false;
                throw ex;
            }

            // Reached only after all seven or six parameters have been added, so the result here
            // is true.
            return blnResult;
        }
    }
}
