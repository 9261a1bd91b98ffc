/*
 * Copies the columns of one typed FBIRegistration row into parameters of a stored-procedure
 * command. The primary key is added only for updates. Null integer columns become 0 and null text
 * columns become an empty string. The command must be built before this call and executed after
 * it; the method only adds parameters.
 */
using DORVAVO.Datasets.Standard;
using System;



namespace DORVAVO
{
    /// <summary>
    /// Has no access modifier, so it is internal to its assembly, and it keeps no state between
    /// calls.
    /// </summary>
    class clsDALFBIRegistrationParameter
    {
        /// <summary>
        /// Returns true whenever it completes. Any exception is rethrown rather than turned into
        /// false, such as the ArgumentException IsNull raises when a named column is missing from
        /// the row's table.
        /// </summary>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool flgSuccessful = true;

            try
            {
                // Only Update adds @lngPK, taken from lngPKFBIRegistration. For Insert no key
                // parameter is sent, so the insert procedure must not require one.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrFBIRegistration.lngPKFBIRegistration;
                }
                // Each column is tested by name with IsNull because reading a null column through
                // its typed property throws StrongTypingException. A null lngFKContact is sent as
                // 0, so the procedure cannot tell a null from a real 0.
                if (vdrFBIRegistration.IsNull("lngFKContact")) rcmd.Parameters.Add("@lngFKContact", System.Data.SqlDbType.Int).Value = 0; else rcmd.Parameters.Add("@lngFKContact", System.Data.SqlDbType.Int).Value = vdrFBIRegistration.lngFKContact;
                // Text columns are sent as NVarChar with no size, so SqlClient sizes each
                // parameter from its value; a null strSenderId arrives as an empty string, never
                // DBNull.
                if (vdrFBIRegistration.IsNull("strSenderId")) rcmd.Parameters.Add("@strSenderId", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strSenderId", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strSenderId;
                if (vdrFBIRegistration.IsNull("strAuthenicationValue")) rcmd.Parameters.Add("@strAuthenicationValue", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAuthenicationValue", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAuthenicationValue;
                if (vdrFBIRegistration.IsNull("strEmailAddress")) rcmd.Parameters.Add("@strEmailAddress", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strEmailAddress", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strEmailAddress;
                if (vdrFBIRegistration.IsNull("strAgentID")) rcmd.Parameters.Add("@strAgentID", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAgentID", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAgentID;
                if (vdrFBIRegistration.IsNull("strCompany")) rcmd.Parameters.Add("@strCompany", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strCompany", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strCompany;
                if (vdrFBIRegistration.IsNull("strAgentAddressLine1")) rcmd.Parameters.Add("@strAgentAddressLine1", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAgentAddressLine1", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAgentAddressLine1;
                if (vdrFBIRegistration.IsNull("strAgentAddressLine2")) rcmd.Parameters.Add("@strAgentAddressLine2", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAgentAddressLine2", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAgentAddressLine2;
                if (vdrFBIRegistration.IsNull("strAgentAddressLine3")) rcmd.Parameters.Add("@strAgentAddressLine3", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAgentAddressLine3", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAgentAddressLine3;
                if (vdrFBIRegistration.IsNull("strAgentAddressLine4")) rcmd.Parameters.Add("@strAgentAddressLine4", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAgentAddressLine4", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAgentAddressLine4;
                if (vdrFBIRegistration.IsNull("strAgentPostCode")) rcmd.Parameters.Add("@strAgentPostCode", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAgentPostCode", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAgentPostCode;
                if (vdrFBIRegistration.IsNull("strAgentCountry")) rcmd.Parameters.Add("@strAgentCountry", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strAgentCountry", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strAgentCountry;
                if (vdrFBIRegistration.IsNull("strDefaultCurrency")) rcmd.Parameters.Add("@strDefaultCurrency", System.Data.SqlDbType.NVarChar).Value = ""; else rcmd.Parameters.Add("@strDefaultCurrency", System.Data.SqlDbType.NVarChar).Value = vdrFBIRegistration.strDefaultCurrency;
                // Parameters are appended in this fixed order after the optional key; calling the
                // method twice on one command adds each of them again.
                if (vdrFBIRegistration.IsNull("lngFKLUSender")) rcmd.Parameters.Add("@lngFKLUSender", System.Data.SqlDbType.Int).Value = 0; else rcmd.Parameters.Add("@lngFKLUSender", System.Data.SqlDbType.Int).Value = vdrFBIRegistration.lngFKLUSender;
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }
    }
}
