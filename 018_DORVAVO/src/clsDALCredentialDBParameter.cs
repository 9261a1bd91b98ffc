 /*
  * Adds a credential row's values to a stored procedure command; for Update it first adds @lngPK
  * from the row's key, and it always adds @lngFKAccount, sending 0 when that column is null.
  */
 using System;

using System.Data; // NEEDED FOR SQLDBTYPE
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    class clsDALCredentialDBParameter
    {
        public Boolean SetParameter(ref SqlCommand rcmd, dstCredentialDB.tblCredentialDBRow vdrCredentialDB, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean bln_Success = true;
            try
            {
                // Only for Update
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                    = vdrCredentialDB.lngPKCredentialDB;
                }

                // IsNull is checked first because reading a null column through the typed property
                // throws.
                if (vdrCredentialDB.IsNull("lngFKAccount") == true)
                {
                    rcmd.Parameters.Add("@lngFKAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAccount", SqlDbType.Int).Value
                    = vdrCredentialDB.lngFKAccount;
                }
            }
            catch (SqlException exc_SQL)
            {
                bln_Success = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                bln_Success = false;
                throw exc;
            }
            // Every normal completion returns true; errors are rethrown.
            return bln_Success;
        }

    }
}
