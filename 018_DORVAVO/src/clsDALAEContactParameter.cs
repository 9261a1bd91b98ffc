/*
 * Copies one AE contact row from a typed dataset into the parameters of a SQL command so the
 * caller can run an insert or an update. Each column is read only after a null check, and a null
 * is sent as 0 for integer columns or as an empty string for text columns, never as a database
 * NULL. The primary key goes in only for an update. The caller builds the command first, calls
 * SetParameter once, and then runs it.
 */
#region clsDALAEContactParameter

#region Using

using System;
using System.Data.SqlClient;
#endregion

namespace DORVAVO
{
    internal class clsDALAEContactParameter
    {
        /// <summary>
        /// Appends one parameter per contact column to rcmd.Parameters. It does not clear or
        /// replace parameters already there, so a command holding these names from an earlier call
        /// ends up with a second set. The names added here are the ones the command's SQL has to
        /// reference.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd,
            Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts as true and is only set to false just before an exception is rethrown, so a
            // normal return always gives true.
            Boolean lblnResult = true;
            try
            {
                // Only an update sends the key. For any other operation value no @lngPK is added,
                // so a command that expects it will fail at execution and not here.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key goes under the shared name @lngPK, not a column-specific one, and
                    // its value comes straight from the row's lngPKAEContact with no null check.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrAEContact.lngPKAEContact;
                }
                // The check comes first because reading the typed property of a null column
                // throws. For example, a row with no title sends @lngFKLUTitle = 0, and one with
                // title 3 sends 3.
                if (vdrAEContact.IsNull("lngFKLUTitle"))
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", System.Data.SqlDbType.Int).Value = vdrAEContact.lngFKLUTitle;
                }
                if (vdrAEContact.IsNull("lngContactType"))
                {
                    rcmd.Parameters.Add("@lngContactType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngContactType", System.Data.SqlDbType.Int).Value = vdrAEContact.lngContactType;
                }
                // From here on, text columns follow the same pattern with "" as the null
                // substitute. A contact with no surname is therefore stored as an empty string,
                // and reading it back gives "" rather than a null.
                if (vdrAEContact.IsNull("strSurname"))
                {
                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strSurname;
                }
                if (vdrAEContact.IsNull("strForename"))
                {
                    rcmd.Parameters.Add("@strForename", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForename", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strForename;
                }
                if (vdrAEContact.IsNull("strEmail"))
                {
                    rcmd.Parameters.Add("@strEmail", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmail", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strEmail;
                }
                if (vdrAEContact.IsNull("strTelephoneNumber"))
                {
                    rcmd.Parameters.Add("@strTelephoneNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTelephoneNumber", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strTelephoneNumber;
                }
                if (vdrAEContact.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strCompanyName;
                }
                if (vdrAEContact.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strAddress1;
                }
                if (vdrAEContact.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strAddress2;
                }
                if (vdrAEContact.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strAddress3;
                }
                if (vdrAEContact.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strAddress4;
                }
                if (vdrAEContact.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strPostcode;
                }
                if (vdrAEContact.IsNull("strCountry"))
                {
                    rcmd.Parameters.Add("@strCountry", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCountry", System.Data.SqlDbType.NVarChar).Value = vdrAEContact.strCountry;
                }
                // The company link, the lngWPKAEContact value and the portal row status fall back
                // to 0 in the same way as the other integer columns.
                if (vdrAEContact.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrAEContact.lngFKCompany;
                }
                if (vdrAEContact.IsNull("lngWPKAEContact"))
                {
                    rcmd.Parameters.Add("@lngWPKAEContact", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKAEContact", System.Data.SqlDbType.Int).Value = vdrAEContact.lngWPKAEContact;
                }
                if (vdrAEContact.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", System.Data.SqlDbType.Int).Value = vdrAEContact.lngenmPortalRowStatus;
                }
            }
            catch (SqlException vobjAEContact)
            {
                // Both catch blocks rethrow, so the caller never sees false. An SqlException and
                // any other exception both leave this method as exceptions.
                lblnResult = false;
                throw vobjAEContact;
            }
            catch (Exception vobjAEContact)
            {
                lblnResult = false;
                throw vobjAEContact;
            }
            // Reached only when every parameter was added without an exception.
            return lblnResult;
        }

    }
}
#endregion 
