/*
 * Fills a stored-procedure command with one parameter per column of a dstEOYValidation row, so
 * that a data-access class can run its insert or update procedure. An update also sends the row
 * key as @lngPK; an insert sends no key. Each null column is sent as 0 or an empty string instead
 * of DBNull. Any exception is rethrown, so a normal return is always true.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALEOYValidationParameter
    {
        /// <summary>
        /// The caller creates the command and sets its procedure name; this method only adds
        /// parameters. Their names must match the procedure's parameter names, and rcmd is read
        /// through ref but never reassigned.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEOYValidation.tblEOYValidationRow vdrEOYValidation, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEOYValidation.lngPKEOYValidation;
                }
                // IsNull takes the column name as text, so a renamed dataset column makes it throw
                // an ArgumentException at run time rather than fail to compile; a null company key
                // reaches the procedure as 0.
                if (vdrEOYValidation.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrEOYValidation.lngFKCompany;
                }
                if (vdrEOYValidation.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrEOYValidation.strDescription;
                }
                if (vdrEOYValidation.IsNull("strEmployeeName"))
                {
                    rcmd.Parameters.Add("@strEmployeeName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeName", SqlDbType.NVarChar).Value = vdrEOYValidation.strEmployeeName;
                }
                if (vdrEOYValidation.IsNull("strEmployeeStaffNo"))
                {
                    rcmd.Parameters.Add("@strEmployeeStaffNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeStaffNo", SqlDbType.NVarChar).Value = vdrEOYValidation.strEmployeeStaffNo;
                }
                // A null pay period is sent as 0, so the procedure receives the same value it
                // would get for a stored period of 0.
                if (vdrEOYValidation.IsNull("lngPayPeriod"))
                {
                    rcmd.Parameters.Add("@lngPayPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayPeriod", SqlDbType.Int).Value = vdrEOYValidation.lngPayPeriod;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

    }
}
