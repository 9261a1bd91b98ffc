/*
 * Fills a SqlCommand's parameters from a typed credential row for the credential insert and update
 * procedures, adding @lngPK first only for Update. A null username or password column is sent as
 * an empty string, so the procedure never receives NULL for either one.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    internal class clsDALCredentialParameter
    {
        #region Public Methods

        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucceed = true;

            try
            {
                // Only Update adds @lngPK. A procedure called with any other operation value gets
                // no key parameter, so it must not require one.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // primary key - for update only
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCredential.lngPKCredential;
                }

                // strUsername
                if (vdrCredential.IsNull("strUsername")) 
                {
                    // IsNull is checked first because reading a null column through the typed
                    // property throws StrongTypingException.
                    rcmd.Parameters.Add("@strUsername", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUsername", System.Data.SqlDbType.NVarChar).Value = vdrCredential.strUsername;
                }

                // strPassword
                if (vdrCredential.IsNull("strPassword"))
                {
                    rcmd.Parameters.Add("@strPassword", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPassword", System.Data.SqlDbType.NVarChar).Value = vdrCredential.strPassword;
                }
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            // True is the only value returned; failures surface as exceptions.
            return blnSucceed;
        }

        #endregion
    }
}
