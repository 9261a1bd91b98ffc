/*
 * Fills a stored-procedure SqlCommand with the parameters for one partner details row, linked to
 * an employee through lngFKEmployee. The row holds names, home and employer address lines and post
 * codes, strNINumber, the employer's company name, a deceased flag and a date of death. Each
 * column is tested with IsNull before its typed property is read, because reading a null typed
 * column throws. Nulls become 0, an empty string, false or the shared default date constant, so no
 * parameter carries DBNull. @lngPK is added only for updates, and exceptions are rethrown to the
 * caller that owns and runs the command.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds parameter for tblPartnerDetails table
    /// </summary>
    internal class clsDALPartnerDetailsParameter
    {
        /// <summary>
        /// Sets all the dataparameters and returns the command
        /// </summary>
        /// <param name="rcmd"></param>
        /// <param name="vdrPartnerDetails"></param>
        /// <param name="venmSQLOperation"></param>
        /// <returns></returns>
        public bool SetParameter(ref SqlCommand rcmd, dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Stays true on any normal return, because both catch blocks rethrow.
            bool blnSetOK = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // lngPKPartnerDetails is read without an IsNull check, so an update row must
                    // carry its key or this line throws.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPartnerDetails.lngPKPartnerDetails;
                }

                // A missing employee link is sent as 0 rather than DBNull, so the procedure
                // receives key value 0 for a partner with no employee.
                if (vdrPartnerDetails.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {

                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrPartnerDetails.lngFKEmployee;
                }

                // Every text column follows this rule: a null goes out as an empty NVarChar, so an
                // empty field and a null field reach the database identically.
                if (vdrPartnerDetails.IsNull("strSurname"))
                {
                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strSurname;
                }

                if (vdrPartnerDetails.IsNull("strForenames"))
                {
                    rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strForenames;
                }

                if (vdrPartnerDetails.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strAddress1;
                }

                if (vdrPartnerDetails.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strAddress2;
                }

                if (vdrPartnerDetails.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strAddress3;
                }

                if (vdrPartnerDetails.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strAddress4;
                }

                if (vdrPartnerDetails.IsNull("strNINumber"))
                {
                    rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strNINumber;
                }

                if (vdrPartnerDetails.IsNull("strEmployersCompanyName"))
                {
                    rcmd.Parameters.Add("@strEmployersCompanyName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strEmployersCompanyName", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strEmployersCompanyName;
                }

                // Employer address lines follow the same pattern, and the employer post code is
                // sent separately further down.
                if (vdrPartnerDetails.IsNull("strEmployerAddress1"))
                {
                    rcmd.Parameters.Add("@strEmployerAddress1", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strEmployerAddress1", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strEmployerAddress1;
                }

                if (vdrPartnerDetails.IsNull("strEmployerAddress2"))
                {
                    rcmd.Parameters.Add("@strEmployerAddress2", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strEmployerAddress2", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strEmployerAddress2;
                }

                if (vdrPartnerDetails.IsNull("strEmployerAddress3"))
                {
                    rcmd.Parameters.Add("@strEmployerAddress3", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strEmployerAddress3", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strEmployerAddress3;
                }

                if (vdrPartnerDetails.IsNull("strEmployerAddress4"))
                {
                    rcmd.Parameters.Add("@strEmployerAddress4", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strEmployerAddress4", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strEmployerAddress4;
                }

                // The deceased flag and date of death are defaulted independently. A row marked
                // deceased with no date sends true together with the shared default date constant.
                if (vdrPartnerDetails.IsNull("blnDeceased"))
                {
                    rcmd.Parameters.Add("@blnDeceased", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {

                    rcmd.Parameters.Add("@blnDeceased", System.Data.SqlDbType.Bit).Value = vdrPartnerDetails.blnDeceased;
                }

                if (vdrPartnerDetails.IsNull("dtmDateOfDeath"))
                {
                    rcmd.Parameters.Add("@dtmDateOfDeath", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {

                    rcmd.Parameters.Add("@dtmDateOfDeath", System.Data.SqlDbType.DateTime).Value = vdrPartnerDetails.dtmDateOfDeath;
                }

                // The post codes come after the date of death here, which is harmless because
                // SqlClient binds stored-procedure parameters by name, not by position.
                if (vdrPartnerDetails.IsNull("strPostCode"))
                {
                    rcmd.Parameters.Add("@strPostCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strPostCode", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strPostCode;
                }

                if (vdrPartnerDetails.IsNull("strEmployerPostCode"))
                {
                    rcmd.Parameters.Add("@strEmployerPostCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strEmployerPostCode", System.Data.SqlDbType.NVarChar).Value = vdrPartnerDetails.strEmployerPostCode;
                }
            }
            catch (SqlException exception)
            {
                blnSetOK = false;

                throw exception;
            }
            catch (Exception exception)
            {
                blnSetOK = false;

                throw exception;
            }

            return blnSetOK;
        }
    }
}
