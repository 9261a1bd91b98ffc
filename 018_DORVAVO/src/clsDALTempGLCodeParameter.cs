/*
 * Copies each column of one temporary GL code row into the caller's SqlCommand parameters so a
 * stored procedure can insert or update that row. Each column is checked for null first, and a
 * default is sent in its place: 0 for the three foreign keys, 0.0 for the two float columns and an
 * empty string for the text columns. As a result, none of these column parameters is sent as
 * DBNull. The @lngPK key is added only for updates, and the method returns true or rethrows any
 * exception.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALTempGLCodeParameter
    {
        /// <summary>
        /// Parameter names have to match the ones the stored procedure declares. With
        /// CommandType.StoredProcedure, SqlClient binds parameters by name, so the order of the Add
        /// calls below does not matter.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetVal = true;
            try
            {
                // For an insert, the procedure receives no @lngPK at all. Only the update path
                // reads the row's key column.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempGLCode.lngPKTempGLCode;
                }
                // A null division is sent as 0, and department and location below get the same
                // treatment. The procedure therefore cannot tell a missing foreign key from a
                // stored key of 0.
                if (vdrTempGLCode.IsNull("lngFKDivision"))
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vdrTempGLCode.lngFKDivision;
                }
                if (vdrTempGLCode.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrTempGLCode.lngFKDepartment;
                }
                if (vdrTempGLCode.IsNull("lngFKLocation"))
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vdrTempGLCode.lngFKLocation;
                }
                // The text columns use NVarChar, so Unicode text is sent as it is. A null column
                // becomes an empty string, which the procedure receives exactly like a column that
                // really holds "".
                if (vdrTempGLCode.IsNull("strGLTypeEvent"))
                {
                    rcmd.Parameters.Add("@strGLTypeEvent", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strGLTypeEvent", SqlDbType.NVarChar).Value = vdrTempGLCode.strGLTypeEvent;
                }
                if (vdrTempGLCode.IsNull("strDepartmentName"))
                {
                    rcmd.Parameters.Add("@strDepartmentName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDepartmentName", SqlDbType.NVarChar).Value = vdrTempGLCode.strDepartmentName;
                }
                if (vdrTempGLCode.IsNull("strDivisionName"))
                {
                    rcmd.Parameters.Add("@strDivisionName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDivisionName", SqlDbType.NVarChar).Value = vdrTempGLCode.strDivisionName;
                }
                if (vdrTempGLCode.IsNull("strLocationName"))
                {
                    rcmd.Parameters.Add("@strLocationName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLocationName", SqlDbType.NVarChar).Value = vdrTempGLCode.strLocationName;
                }
                if (vdrTempGLCode.IsNull("strGLCode"))
                {
                    rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = vdrTempGLCode.strGLCode;
                }
                if (vdrTempGLCode.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = vdrTempGLCode.strCompanyName;
                }
                if (vdrTempGLCode.IsNull("strTaxYear"))
                {
                    rcmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = vdrTempGLCode.strTaxYear;
                }
                // A null amount is sent as 0.0, so it looks the same as a real zero amount.
                // dblHours further down follows the same rule.
                if (vdrTempGLCode.IsNull("dblAmount"))
                {
                    rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = 0.0;
                    
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = vdrTempGLCode.dblAmount;
                }
                if (vdrTempGLCode.IsNull("strPayFrequency"))
                {
                    rcmd.Parameters.Add("@strPayFrequency", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayFrequency", SqlDbType.NVarChar).Value = vdrTempGLCode.strPayFrequency;
                }
                if (vdrTempGLCode.IsNull("strPayPeriod"))
                {
                    rcmd.Parameters.Add("@strPayPeriod", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayPeriod", SqlDbType.NVarChar).Value = vdrTempGLCode.strPayPeriod;
                }
                // The description is the only text parameter here typed VarChar rather than
                // NVarChar, so it is sent as non-Unicode text.
                if (vdrTempGLCode.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.VarChar).Value = vdrTempGLCode.strDescription;
                }
                if (vdrTempGLCode.IsNull("strGLCodeEvent"))
                {
                    rcmd.Parameters.Add("@strGLCodeEvent", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strGLCodeEvent", SqlDbType.NVarChar).Value = vdrTempGLCode.strGLCodeEvent;
                }
                if (vdrTempGLCode.IsNull("dblHours"))
                {
                    rcmd.Parameters.Add("@dblHours", SqlDbType.Float).Value = 0.0;
                    
                }
                else
                {
                    rcmd.Parameters.Add("@dblHours", SqlDbType.Float).Value = vdrTempGLCode.dblHours;
                }
                // The full GL code is passed through as stored in the row. Nothing here builds it
                // from the separate division, department, location or GL code parts.
                if (vdrTempGLCode.IsNull("strFullGLCode"))
                {
                    rcmd.Parameters.Add("@strFullGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strFullGLCode", SqlDbType.NVarChar).Value = vdrTempGLCode.strFullGLCode;
                }
            }
            catch (SqlException sqlEx)
            {
                // The flag is cleared and the exception is rethrown, so callers see a failure as
                // an exception rather than as a false return.
                blnRetVal = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            // This line is reached only when every Add succeeded, and blnRetVal is set to false
            // only in the catch blocks, so the value returned here is true.
            return blnRetVal;
        }

    }
}
