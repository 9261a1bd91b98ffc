/*
 * Adds the stored-procedure parameters for one division row to a command supplied by the caller,
 * with the key parameter only for an update. The same rule holds for every field: test IsNull
 * first, then pass either the typed value or a default of the parameter's type, so no parameter is
 * left as DBNull. The defaults are 0 for the company key, the BigInt key and the status, and false
 * for the modifiable flag. The name, short code, GL code and logo location default to an empty
 * string, and the logo image to a zero-length byte array. Connecting and executing the command is
 * left to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

/// <summary>
/// clsDALDivisionParameter.
/// </summary>
namespace DORVAVO
{
    internal class clsDALDivisionParameter
    {
        
        /// <summary>
        /// Returns true when all parameters are in place. Errors come back to the caller as
        /// rethrown exceptions.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd,
            dstDivision.tblDivisionRow vdrDivision, 
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Function declaration / prototype
            bool blnResult = true;
            
            // An update sends ten parameters, @lngPK plus the nine fields below. An insert sends
            // only the nine fields.
            try
            {   // Codeblock try - catch
                
                // Set up Parameters
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Primary Key ID
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrDivision.lngPKDivision;
                }
                // Standard fields
                
                if (!vdrDivision.IsNull("lngFKCompany") )
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrDivision.lngFKCompany;
                }
                else
                {
                    // A null company key is sent as 0.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("blnModifiable") )
                {
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = vdrDivision.blnModifiable;
                }
                else
                {
                    // A null modifiable flag is sent as false.
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = false;
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("strDivisionName") )
                {
                    rcmd.Parameters.Add("@strDivisionName", System.Data.SqlDbType.NVarChar).Value = vdrDivision.strDivisionName;
                }
                else
                {
                    // A null name, and below a null short code or GL code, is sent as an empty
                    // string.
                    rcmd.Parameters.Add("@strDivisionName", System.Data.SqlDbType.NVarChar).Value = "";
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("strShortCode") )
                {
                    rcmd.Parameters.Add("@strShortCode", System.Data.SqlDbType.NVarChar).Value = vdrDivision.strShortCode;
                }
                else
                {
                    rcmd.Parameters.Add("@strShortCode", System.Data.SqlDbType.NVarChar).Value = "";
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("strDivisionGLCode") )
                {
                    rcmd.Parameters.Add("@strDivisionGLCode", System.Data.SqlDbType.NVarChar).Value = vdrDivision.strDivisionGLCode;
                }
                else
                {
                    rcmd.Parameters.Add("@strDivisionGLCode", System.Data.SqlDbType.NVarChar).Value = "";
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("strLogoLocation") )
                {
                    rcmd.Parameters.Add("@strLogoLocation", System.Data.SqlDbType.NVarChar).Value = vdrDivision.strLogoLocation;
                }
                else
                {
                    // A null logo location is also sent as an empty string, independently of
                    // whether the image itself is null.
                    rcmd.Parameters.Add("@strLogoLocation", System.Data.SqlDbType.NVarChar).Value = "";
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("imgLogo") )
                {
                    // The logo is passed as an Image parameter, the SQL Server binary type.
                    rcmd.Parameters.Add("@imgLogo", System.Data.SqlDbType.Image).Value = vdrDivision.imgLogo;
                }
                else
                {
                    // A null logo becomes a zero-length byte array, so the procedure receives
                    // empty binary data rather than NULL. For example, a row with a logo location
                    // but no image sends that location together with zero bytes.
                    rcmd.Parameters.Add("@imgLogo", System.Data.SqlDbType.Image).Value = new byte[ 0 ];
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("lngWPKDivision") )
                {
                    // Sent as BigInt, unlike the Int company key and status.
                    rcmd.Parameters.Add("@lngWPKDivision", System.Data.SqlDbType.BigInt).Value = vdrDivision.lngWPKDivision;
                }
                else
                {
                    // A null value becomes 0.
                    rcmd.Parameters.Add("@lngWPKDivision", System.Data.SqlDbType.BigInt).Value = 0;
                }

  // Standard fields
                
                if (!vdrDivision.IsNull("lngenmPortalStatus") )
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", System.Data.SqlDbType.Int).Value = vdrDivision.lngenmPortalStatus;
                }
                else
                {
                    // A null portal status is sent as 0, like the other numeric fields.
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
                // Any exception, including one from IsNull for a column the table lacks, is
                // rethrown to the caller.
                throw ex;
            }

            // Reached only after all nine or ten parameters have been added, so true is returned.
            return blnResult;
        }
    }
}
