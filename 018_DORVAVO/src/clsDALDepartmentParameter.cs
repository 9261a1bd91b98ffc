/*
 * Adds the stored-procedure parameters for one department row to a command supplied by the caller,
 * with the key parameter only when the operation is an update. Each data column is tested with
 * IsNull before its typed property is read. A null is replaced by a default of the parameter's
 * type: 0 for the company key, the BigInt key and the status, false for the modifiable flag, and
 * an empty string for the three text fields. The command therefore carries a value, never DBNull,
 * for every field, and attaching a connection and running it is left to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

/// <summary>
/// clsDALDepartmentParameter.
/// </summary>
namespace DORVAVO
{
    internal class clsDALDepartmentParameter
    {
        
        /// <summary>
        /// Returns true once all parameters are added. A failure reaches the caller as a rethrown
        /// exception.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd,
            dstDepartment.tblDepartmentRow vdrDepartment, 
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Function declaration / prototype
            bool blnResult = true;
            
            // Example: an update of a row whose strShortCode is null ends with eight parameters.
            // These are @lngPK, @lngFKCompany, @blnModifiable, the name, @strShortCode = "", the
            // GL code, @lngWPKDepartment and @lngenmPortalStatus. An insert sends the same seven
            // data parameters without @lngPK.
            try
            {   // Codeblock try - catch
                
                // Set up Parameters
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Primary Key ID
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrDepartment.lngPKDepartment;
                }
                // Standard fields
                
                if (!vdrDepartment.IsNull("lngFKCompany") )
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrDepartment.lngFKCompany;
                }
                else
                {
                    // A null company key becomes 0.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }

  // Standard fields
                
                if (!vdrDepartment.IsNull("blnModifiable") )
                {
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = vdrDepartment.blnModifiable;
                }
                else
                {
                    // A null modifiable flag is sent as false.
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = false;
                }

  // Standard fields
                
                if (!vdrDepartment.IsNull("strDepartmentName") )
                {
                    rcmd.Parameters.Add("@strDepartmentName", System.Data.SqlDbType.NVarChar).Value = vdrDepartment.strDepartmentName;
                }
                else
                {
                    // Null text fields here and below are sent as empty strings, so the procedure
                    // cannot tell them from text that was blank.
                    rcmd.Parameters.Add("@strDepartmentName", System.Data.SqlDbType.NVarChar).Value = "";
                }

  // Standard fields
                
                if (!vdrDepartment.IsNull("strShortCode") )
                {
                    rcmd.Parameters.Add("@strShortCode", System.Data.SqlDbType.NVarChar).Value = vdrDepartment.strShortCode;
                }
                else
                {
                    rcmd.Parameters.Add("@strShortCode", System.Data.SqlDbType.NVarChar).Value = "";
                }

  // Standard fields
                
                if (!vdrDepartment.IsNull("strDepartmentGLCode") )
                {
                    rcmd.Parameters.Add("@strDepartmentGLCode", System.Data.SqlDbType.NVarChar).Value = vdrDepartment.strDepartmentGLCode;
                }
                else
                {
                    rcmd.Parameters.Add("@strDepartmentGLCode", System.Data.SqlDbType.NVarChar).Value = "";
                }

  // Standard fields
                
                if (!vdrDepartment.IsNull("lngWPKDepartment") )
                {
                    // This key goes as BigInt, while the primary key, company key and status go as
                    // Int.
                    rcmd.Parameters.Add("@lngWPKDepartment", System.Data.SqlDbType.BigInt).Value = vdrDepartment.lngWPKDepartment;
                }
                else
                {
                    // A null value becomes 0, the same default as the company key.
                    rcmd.Parameters.Add("@lngWPKDepartment", System.Data.SqlDbType.BigInt).Value = 0;
                }

  // Standard fields
                
                if (!vdrDepartment.IsNull("lngenmPortalStatus") )
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", System.Data.SqlDbType.Int).Value = vdrDepartment.lngenmPortalStatus;
                }
                else
                {
                    // A null portal status is sent as 0.
                    rcmd.Parameters.Add("@lngenmPortalStatus", System.Data.SqlDbType.Int).Value = 0;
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
                // Any exception, whether from SqlClient or from reading the row, is rethrown to
                // the caller.
                throw ex;
            }

            // Only reached when every parameter was added, so true is returned.
            return blnResult;
        }
    }
}
