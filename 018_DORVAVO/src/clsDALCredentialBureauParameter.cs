/*
 * Fills a caller-built command with named Int parameters from one credential-bureau row for the
 * insert or update procedure; it adds parameters and never executes the command.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALCredentialBureauParameter
    {
        public bool SetParameter(
            ref SqlCommand rcmd
            , dstCredentialBureau.tblCredentialBureauRow vdrCredentialBureau            
            , clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnHasData = true;
            try
            {
                // For Update, the row's own key goes in as @lngPK, while insert commands omit it.
                // Parameters bind by name, so the order of the Add calls does not matter.
                if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                        = vdrCredentialBureau.lngPKCredentialBureau;
                }
                // Null foreign keys become 0, never DBNull. For example, a row with lngFKAccount
                // null and lngFKBureau 12 produces @lngFKAccount 0 and @lngFKBureau 12.
                if(vdrCredentialBureau.IsNull("lngFKAccount"))
                {
                    rcmd.Parameters.Add("@lngFKAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                rcmd.Parameters.Add("@lngFKAccount", SqlDbType.Int).Value
                    = vdrCredentialBureau.lngFKAccount;
                }
                if(vdrCredentialBureau.IsNull("lngFKBureau"))
                {
                    rcmd.Parameters.Add("@lngFKBureau", SqlDbType.Int).Value = 0;
                }
                else
                {
                rcmd.Parameters.Add("@lngFKBureau", SqlDbType.Int).Value
                    = vdrCredentialBureau.lngFKBureau;
                }
            }
            catch (SqlException exc)
            {
                // Any exception, such as IsNull not finding a column name, reaches the caller as
                // an exception, so the method only ever returns true.
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }
    }
}
