/*
 * Copies a typed BureauBankAccount row into a SqlCommand's parameters for the insert and update
 * procedures. Both operations get @lngFKBureau and @lngFKBankAccount; only Update also gets
 * @lngPK, added first. The result is true whenever the method returns, since errors are rethrown.
 */
using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace DORVAVO
{
    class clsDALBureauBankAccountParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value =
                        vdrBureauBankAccount.lngPKBureauBankAccount;
                }

                // IsNull is tested by column name before reading, because the typed property
                // throws StrongTypingException on a null column. A null foreign key is sent as 0,
                // not DBNull, so a row with no bureau reaches the procedure with @lngFKBureau = 0.
                if (vdrBureauBankAccount.IsNull("lngFKBureau"))
                {
                    rcmd.Parameters.Add("@lngFKBureau", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBureau", System.Data.SqlDbType.Int).Value =
                        vdrBureauBankAccount.lngFKBureau;
                }

                if (vdrBureauBankAccount.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value =
                        vdrBureauBankAccount.lngFKBankAccount;
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }

            return blnSuccess;
        }
    }
}
